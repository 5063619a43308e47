/*
 * Disconnects COM event sinks: under a lock on the instance, each sink helper in the list is
 * unadvised with the cookie it holds, and then the connection point is released. Nothing is done
 * when there is no connection point.
 */
namespace SSCProt
{
    using System.Runtime.InteropServices;

    internal sealed partial class ISSCProtectorEvents_EventProvider
    {
        /// <summary>
        /// Unadvises every sink still connected, then releases the connection point.
        /// </summary>
        private void Finalize()
        {
            lock (this)
            {
                try
                {
                    // With no connection point there is nothing to unadvise or release.
                    if (this.m_ConnectionPoint == null)
                    {
                        return;
                    }
                    int nCount = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < nCount; i++)
                    {
                        ISSCProtectorEvents_SinkHelper pEventSinkHelper = (ISSCProtectorEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        // Unadvise identifies the connection by the cookie stored on the helper.
                        this.m_ConnectionPoint.Unadvise(pEventSinkHelper.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                }
                catch (System.Exception)
                {
                }
            }
        }
    }
}
