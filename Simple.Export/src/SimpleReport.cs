/*
 * Turns a delimited index file into an HTML report. When IndexPath is assigned, its lines are
 * parsed into rows of fields and kept in Index. ReportBuild writes those rows, with style
 * settings, as an intermediate XML document in a temporary file, then runs the XSLT stylesheet at
 * XsltPath over it to produce the report. Fields that look like relative file paths become link
 * elements based on the index folder or on ImagePath. Failures are not thrown; they are recorded
 * in ErrorMessage and the method returns early.
 */
using System;
using System.IO;
using System.Text;
using System.Xml;
using System.Xml.Schema;
using System.Xml.XPath;
using System.Xml.Xsl;
using System.Security;
using System.Security.Permissions;
using System.Diagnostics;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Runtime.InteropServices;

namespace Simple.Export
{
    /// <summary>
    /// Creates HTML report from index file
    /// </summary>
    [Guid("98AF563C-E438-41EB-A4BB-88E638C41E3F"), ComVisible(true), ClassInterface(ClassInterfaceType.None), ComDefaultInterface(typeof(Simple.Export.iSimpleReport))]
    public class SimpleReport : iSimpleReport
    {
        private string _indexPath = string.Empty;
        private string _reportPath = string.Empty;
        /// <summary>
        /// Each entry is one non-empty line of the index file split into fields; the first entry is
        /// treated as the header row by ReportBuild.
        /// </summary>
        private List<string[]> _index = new List<string[]>();
        private string _errorMessage = string.Empty;
        /// <summary>
        /// Used without its surrounding quotes; IndexParse wraps it in quotes before splitting, and
        /// the word "Tab" inside it stands for a tab character.
        /// </summary>
        private string _delimiter = ",";
        private bool _showReport = false;
        private bool _shortLink = false;
        private XmlDocument _xmlDoc = new XmlDocument();
        private string _xsltPath = string.Empty;
        private string _imagePath = string.Empty;
        private bool _styleShowBorders = false;
        private int _styleFontSize = 10;
        private bool _styleHeaderBold = false;
        public bool StyleShowBorders
        {
            get { return _styleShowBorders; }
            set { _styleShowBorders = value; }
        }
        public int StyleFontSize
        {
            get { return _styleFontSize; }
            set { _styleFontSize = value; }
        }
        public bool StyleHeaderBold
        {
            get { return _styleHeaderBold; }
            set { _styleHeaderBold = value; }
        }
        public bool ShortLink
        {
            get { return _shortLink; }
            set { _shortLink = value; }
        }
        public string ImagePath
        {
            get { return _imagePath; }
            set { _imagePath = value; }
        }
        public string XsltPath
        {
            get { return _xsltPath; }
            set { _xsltPath = value; }
        }
        public string Delimiter
        {
            get { return _delimiter; }
            set { _delimiter = value; }
        }
        public string ErrorMessage
        {
            get { return _errorMessage; }
            set { _errorMessage = value; }
        }
        public List<string[]> Index
        {
            get { return _index; }
            set { _index = value; }
        }
        public bool ShowReport
        {
            get { return _showReport; }
            set { _showReport = value; }
        }
        public string ReportPath
        {
            get { return _reportPath; }
            set { _reportPath = value; }
        }
        public string IndexPath
        {
            get { return _indexPath; }
            set { _indexPath = value;
            // Parsing happens as soon as the path is assigned, using the Delimiter current at that
            // moment, so Delimiter must be set before IndexPath for it to take effect.
            _index = IndexParse();
            }
        }

        /// <summary>
        /// Creates an instance of SimpleReport class
        /// </summary>
        /// <param name="iIndexPath">Index file path</param>
        /// <param name="iReportPath">Report path</param>
        /// <param name="iDelimiter">Field delimiter</param>
        public SimpleReport(string iIndexPath, string iReportPath, string iDelimiter)
        {
            // Delimiter is assigned before IndexPath because the IndexPath setter parses the file
            // right away.
            Delimiter = iDelimiter;
            IndexPath = iIndexPath;
            ReportPath = iReportPath;
        }

        /// <summary>
        /// Creates an instance of SimpleReport class
        /// </summary>
        public SimpleReport()
        {
            Delimiter = ",";
        }

        /// <summary>
        /// Resets the defaults
        /// </summary>
        public void New()
        {
            // Only the delimiter is reset; paths, style flags and the parsed Index keep their
            // values.
            Delimiter = ",";
        }

        /// <summary>
        /// Parses index file and creates an object enumerable with table header and rows
        /// </summary>
        /// <returns>Returns list of rows split into fields</returns>
        private List<string[]> IndexParse()
        {
            List<string[]> Index = new List<string[]>();
            string[] sDelimiter = new string[] { };
            // A missing file leaves the returned list empty, which ReportBuild later reports as
            // "Check index file."
            if (!File.Exists(IndexPath))
            {
                _errorMessage = "SimpleIndex index file not found.";
                return Index;
            }
            if (Delimiter.Length == 0)
            {
                _errorMessage = "Check delimiter.";
                return Index;
            }
            else
            {
                // With delimiter "," the split token is "," with quotes around it, so a line such
                // as "a","b","c" becomes a, b and c once the outer quotes are removed below.
                sDelimiter = new string[] { "\"" + Delimiter.Replace("Tab", "\t") + "\"" };
            }
            try
            {
                List<string> lines = new List<string>(File.ReadAllLines(IndexPath));
                // Empty lines are skipped, but lines holding only spaces pass this filter and
                // become single-field rows.
                foreach (string line in lines.Where(s => !string.IsNullOrEmpty(s)))
                {
                    string sLine = line.Trim();
                    #region ' Cleanout starting and trailing "
                    // Only the outer quotes are stripped, since the inner ones are consumed by the
                    // quoted delimiter.
                    if (line.Trim().StartsWith("\""))
                    {
                        sLine = sLine.Remove(0, 1);
                    }
                    // The check uses the trimmed original line; for a line that is just one quote,
                    // the first removal leaves an empty string and the length test prevents a
                    // second removal.
                    if (line.Trim().EndsWith("\"") && sLine.Length > 0)
                    {
                        sLine = sLine.Remove(sLine.Length - 1, 1);
                    }
                    #endregion

                    // StringSplitOptions.None keeps empty fields, so positions line up with the
                    // header columns.
                    string[] oLines = sLine.Split(sDelimiter, StringSplitOptions.None);
                    Index.Add(oLines);
                }
            }
            catch (Exception x)
            {
                _errorMessage = x.Message;
                // Any read error discards rows parsed so far, so Index is either complete or
                // empty.
                Index.Clear();
                return Index;
            }
            return Index;
        }

        /// <summary>
        /// Writes XML index data to HTML report
        /// </summary>
        public void ReportBuild()
        {
            if (Index.Count == 0)
            {
                _errorMessage = "Check index file."; return;
            }
            // With no report path, the report is written over the index file itself; see the
            // temporary-name handling below.
            if (ReportPath.Length == 0)
            {
                ReportPath = IndexPath;
            }
            if (!File.Exists(XsltPath))
            {
                _errorMessage = "XSLT template file not found.";
                return;
            }
            try
            {
                #region ' Write XML
                XmlWriterSettings oSettings = new XmlWriterSettings();
                oSettings.Indent = true;
                oSettings.Encoding = Encoding.UTF8;
                MemoryStream ms = new MemoryStream();
                XmlWriter oXmlWriter = XmlWriter.Create(ms, oSettings);
                oXmlWriter.WriteStartDocument();
                oXmlWriter.WriteStartElement("SimpleIndex");
                // Counts rows written; only the row with count zero is rendered as the header.
                int ihead = 0;
                #region ' Styles
                // Styles is written before any Index element; booleans are written as "True" or
                // "False" through Convert.ToString.
                oXmlWriter.WriteStartElement("Styles");
                oXmlWriter.WriteElementString("ShowBorders", System.Convert.ToString(StyleShowBorders));
                oXmlWriter.WriteElementString("FontSize", System.Convert.ToString(StyleFontSize));
                oXmlWriter.WriteEndElement();
                #endregion
                foreach (var line in Index)
                {
                    oXmlWriter.WriteStartElement("Index");
                    foreach (var item in line)
                    {
                        // Header fields carry only the bold attribute and are never turned into
                        // links, even if they look like paths.
                        if (ihead == 0)
                        {
                            #region ' Header row
                            oXmlWriter.WriteStartElement("Field");
                            oXmlWriter.WriteAttributeString("bold", System.Convert.ToString(StyleHeaderBold));
                            oXmlWriter.WriteString(item);
                            #endregion
                        }
                        else if (!item.Contains("<?xml") && IsFilePath(item))
                        {
                            #region Hyperlink
                            oXmlWriter.WriteStartElement("Field");
                            oXmlWriter.WriteAttributeString("url", "True");
                            // An empty ImagePath makes links relative to the folder holding the
                            // index file; otherwise ImagePath is the base.
                            if (ImagePath.Length == 0)
                            {
                                // The leading backslash is removed because Path.Combine returns
                                // the second path unchanged when it is rooted; for example, an
                                // index in D:\idx and the item \img\a.jpg give D:\idx\img\a.jpg.
                                string sLink = Path.Combine(Path.GetDirectoryName(IndexPath), RemoveSlash(item));

                                // ShortLink only changes the visible text: \img\a.jpg shows as
                                // a.jpg, while Link holds the full combined path in both branches.
                                if (ShortLink)
                                {
                                    oXmlWriter.WriteElementString("Link", sLink);
                                    oXmlWriter.WriteElementString("Text", Path.GetFileName(item));
                                }
                                else
                                {
                                    oXmlWriter.WriteElementString("Link", sLink);
                                    oXmlWriter.WriteElementString("Text", item);
                                }
                            }
                            else
                            {
                                string sLink = Path.Combine(ImagePath, RemoveSlash(item));

                                if (ShortLink)
                                {
                                    oXmlWriter.WriteElementString("Link", sLink);
                                    oXmlWriter.WriteElementString("Text", Path.GetFileName(item));
                                }
                                else
                                {
                                    oXmlWriter.WriteElementString("Link", sLink);
                                    oXmlWriter.WriteElementString("Text", item);
                                }
                            }
                            #endregion
                        }
                        else
                        {
                            oXmlWriter.WriteStartElement("Field");
                            oXmlWriter.WriteString(item);
                        }
                        // Closes the Field element opened by whichever branch ran above.
                        oXmlWriter.WriteEndElement();
                    }
                    oXmlWriter.WriteEndElement();
                    ihead += 1;
                }

                oXmlWriter.WriteEndElement();
                oXmlWriter.WriteEndDocument();
                oXmlWriter.Flush();
                oXmlWriter.Close();

                #region ' Get data and store to file
                // The buffer is read after the writer is closed so all of its output has reached
                // the stream.
                byte[] data = ms.ToArray();
                ms.Flush(); ms.Close();
                // A new file in the temp folder for each build, so concurrent builds do not share it.
                string tmp = Path.GetTempFileName();

                File.WriteAllBytes(tmp, data);
                #endregion
                #endregion

                #region ' Transform temporary XML via XSLT
                // The stylesheet reads the intermediate XML from the temporary file rather than
                // from the memory buffer.
                XPathDocument xPathDoc = new XPathDocument(tmp);
                XslCompiledTransform xslt = new XslCompiledTransform();
                xslt.Load(XsltPath);
                string currentReportPath = ReportPath;
                // When the report target is the index file, output goes first to a name with
                // ".tmp" appended, so the index file remains in place during the transform.
                if (ReportPath == IndexPath)
                {
                    currentReportPath += ".tmp";
                }
                // The stylesheet's own output settings, such as its output method, control how the
                // report is written.
                using (XmlWriter xmlWriter = XmlWriter.Create(currentReportPath, xslt.OutputSettings))
                {
                    xslt.Transform(xPathDoc, null, xmlWriter);
                    xmlWriter.Flush();
                    xmlWriter.Close();
                }
                #endregion

                #region ' Clean up
                if (File.Exists(tmp))
                {
                    File.Delete(tmp);
                }
                // Only after a successful transform is the index file deleted and the temporary
                // output renamed to take its place.
                if (ReportPath == IndexPath)
                {
                    File.Delete(ReportPath);
                    File.Move(currentReportPath, ReportPath);
                }
                if (ShowReport)
                {
                    // Opens the finished report through Process.Start with the report path.
                    Process.Start(ReportPath);
                }
                #endregion
            }
            catch (Exception x)
            {
                // An exception skips the remaining steps, so a temporary file or a ".tmp" report
                // may be left behind.
                _errorMessage = x.Message;
            }
        }

        /// <summary>
        /// Checks if string is file path
        /// </summary>
        /// <returns>Returns true/false</returns>
        private bool IsFilePath(string input)
        {
            bool bIsPath = false;
            if (string.IsNullOrEmpty(input))
            {
                return false;
            }
            // Both conditions are required: "\img\a.jpg" counts as a path, while "img\a.jpg" and
            // "\img" do not.
            if (input.StartsWith("\\")
                && Path.HasExtension(input))
            {
                bIsPath = true;
            }
            return bIsPath;
        }
        /// <summary>
        /// Removes first backslash
        /// </summary>
        /// <returns>Returns corrected image path</returns>
        private string RemoveSlash(string ImagePath)
        {
            // Only one leading backslash is removed, so "\\share\x.png" becomes "\share\x.png".
            if (ImagePath.StartsWith("\\"))
            {
                return ImagePath.Remove(0, 1);
            }
            else
            {
                return ImagePath;
            }
        }
    }
}
