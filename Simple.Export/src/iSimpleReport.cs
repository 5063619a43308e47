/*
 * Declares a COM-visible, dispatch-only contract for building a report from index, XSLT and image
 * paths plus a delimiter; clients bind its members by name at runtime.
 */
using System;
using System.Runtime.InteropServices;

namespace Simple.Export
{
    [Guid("F1ED0DB2-0691-4489-8DBA-D0D098841A00")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface iSimpleReport
    {
        void New();
        void ReportBuild();
        string IndexPath { get; set; }
        string ReportPath { get; set; }
        string XsltPath { get; set; }
        string Delimiter { get; set; }
        string ImagePath { get; set; }
        bool ShowReport { get; set; }
    }
}
