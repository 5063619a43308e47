using System;
using System.IO;
using Simple.Export;

namespace Simple.Export.Example
{
    /// <summary>
    /// Builds an HTML report from an index file and, when a job file is named, runs the job.
    /// Usage: Simple.Export.Example INDEX [DELIMITER [JOBFILE]]
    /// </summary>
    internal static class Program
    {
        private static int Main(string[] args)
        {
            if (args.Length == 0)
            {
                Console.WriteLine("Usage: Simple.Export.Example INDEX [DELIMITER [JOBFILE]]");
                return 1;
            }

            // The report, beside the index with the extension .html, through the shipped XSLT.
            SimpleReport report = new SimpleReport();
            report.Delimiter = args.Length > 1 ? args[1] : ",";
            report.IndexPath = args[0];
            report.ReportPath = Path.ChangeExtension(args[0], ".html");
            report.XsltPath = Path.Combine(Path.GetDirectoryName(typeof(Program).Assembly.Location), "SimpleReport.xslt");
            report.StyleShowBorders = true;
            report.StyleHeaderBold = true;
            report.ReportBuild();
            Console.WriteLine(report.ErrorMessage.Length == 0 ? "Report: " + report.ReportPath : "Report error: " + report.ErrorMessage);

            // The export, as a COM caller runs it.
            if (args.Length > 2)
            {
                iSimpleExport export = new SimpleExport();
                export.New();
                bool read = export.JobFileRead(args[2]);
                if (read)
                {
                    export.RunJob();
                }
                Console.WriteLine(read && string.IsNullOrEmpty(export.ErrorMessage) ? "Export: done" : "Export error: " + export.ErrorMessage);
            }
            return 0;
        }
    }
}
