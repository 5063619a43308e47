// Stand-in for the licence component (not the component itself): the class that CreateObject
// finds by the component's ProgId, with only the members the program calls. It always refuses:
// no copy is licensed and every activation is refused.
using System.Runtime.InteropServices;

namespace SSCProtectorStandIn
{
    [ComVisible(true), ProgId("Sentinel.SSCProtector.SSC_Protector_v6.2.7.28")]
    public class SSCProtectorStandIn
    {
        public bool IsLicensed()
        {
            return false;
        }

        public bool Activate(string activeStr, string magicStr)
        {
            return false;
        }
    }
}
