/*
 * Tests SimpleReport, which parses a delimited index into rows, exposed as Index, and whose
 * ReportBuild writes those rows as a SimpleIndex XML document passed through an XSLT. Most tests
 * use an identity stylesheet so that the assertions read that intermediate XML: Index elements
 * holding Field elements. One test uses the shipped SimpleReport.xslt from the test output folder
 * to check the finished HTML. Each test gets its own temp folder, created in the constructor and
 * removed in Dispose.
 */
using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Simple.Export;
using Xunit;

namespace Simple.Export.Tests
{
    public class SimpleReportTests : IDisposable
    {
        // Copies the SimpleIndex document unchanged, so the tests read what ReportBuild wrote.
        private const string CopyXslt =
            "<xsl:stylesheet version=\"1.0\" xmlns:xsl=\"http://www.w3.org/1999/XSL/Transform\">" +
            "<xsl:template match=\"/\"><xsl:copy-of select=\".\"/></xsl:template></xsl:stylesheet>";

        /// <summary>
        /// xUnit builds a new instance for every test, so each test has its own folder.
        /// </summary>
        private readonly string _dir;

        public SimpleReportTests()
        {
            _dir = Path.Combine(Path.GetTempPath(), "SimpleReportTests_" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(_dir);
        }

        public void Dispose()
        {
            // The recursive delete also removes the index, the stylesheet and the report; a file
            // still held open would make it throw and fail the test.
            Directory.Delete(_dir, true);
        }

        private string Write(string name, string text)
        {
            string path = Path.Combine(_dir, name);
            File.WriteAllText(path, text);
            return path;
        }

        /// <summary>
        /// The Index tests read report.Index straight after this, with no ReportBuild call, so the
        /// rows are available once the properties are set.
        /// </summary>
        private SimpleReport Report(string index, string delimiter = ",")
        {
            SimpleReport report = new SimpleReport();
            report.Delimiter = delimiter;
            report.IndexPath = Write("index.txt", index);
            report.ReportPath = Path.Combine(_dir, "report.html");
            report.XsltPath = Write("copy.xslt", CopyXslt);
            return report;
        }

        [Fact]
        public void ShippedXsltWritesHeaderAndRowsWithLinks()
        {
            SimpleReport report = Report("\"Name\",\"Image\"\n\"Smith, John\",\"\\img\\1.tif\"\n");
            // BaseDirectory is the test output folder, where SimpleReport.xslt must be present.
            report.XsltPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SimpleReport.xslt");
            report.StyleShowBorders = true;
            report.StyleFontSize = 12;
            report.StyleHeaderBold = true;
            report.ReportBuild();

            Assert.Equal("", report.ErrorMessage);
            string html = File.ReadAllText(report.ReportPath);
            Assert.Contains("border=\"1\"", html);
            Assert.Contains("font-size:12pt", html);
            Assert.Contains("<td style=\"font-weight:bold\">Name</td>", html);
            Assert.Contains("<td style=\"font-weight:bold\">Image</td>", html);
            Assert.Contains("<td>Smith, John</td>", html);
            // The link target joins the index folder with the stored path minus its leading
            // backslash, while the link text keeps the stored value unchanged.
            Assert.Contains("<a href=\"" + Path.Combine(_dir, "img\\1.tif") + "\">\\img\\1.tif</a>", html);
        }

        /// <summary>
        /// Worked cases: "d","" yields d and an empty field, giving "d|". In the Tab case the blank
        /// line adds no row, so only two rows remain.
        /// </summary>
        [Theory]
        [InlineData(",", "\"a\",\"b,c\"\n\"d\",\"\"\n", "a|b,c;d|")]
        [InlineData("Tab", "\"a\"\t\"b c\"\n\n\"d\"\t\"e\"\n", "a|b c;d|e")]
        public void IndexParseSplitsQuotedFieldsOnTheDelimiter(string delimiter, string index, string expected)
        {
            SimpleReport report = Report(index, delimiter);

            Assert.Equal(expected, string.Join(";", report.Index.Select(r => string.Join("|", r))));
        }

        [Fact]
        public void IndexParseStripsTheQuotesOfAnIndentedRow()
        {
            SimpleReport report = Report("  \"a\",\"b\"\n");

            Assert.Equal(new[] { "a", "b" }, report.Index[0]);
        }

        [Fact]
        public void ConstructorParsesWithTheGivenDelimiter()
        {
            // The third argument sets ';' as the delimiter, and the index is parsed without
            // setting Delimiter separately.
            SimpleReport report = new SimpleReport(Write("index.txt", "\"a\";\"b\"\n"), "", ";");

            Assert.Equal(new[] { "a", "b" }, report.Index[0]);
        }

        [Theory]
        [InlineData("index", "Check index file.")]
        [InlineData("delimiter", "Check index file.")]
        [InlineData("xslt", "XSLT template file not found.")]
        public void ReportBuildWritesNothingWhenAnInputIsMissing(string missing, string error)
        {
            SimpleReport report = new SimpleReport();
            // An empty delimiter is expected to give the same message as a missing index file.
            report.Delimiter = missing == "delimiter" ? "" : ",";
            report.IndexPath = missing == "index" ? Path.Combine(_dir, "none.txt") : Write("index.txt", "\"a\"\n");
            report.ReportPath = Path.Combine(_dir, "report.html");
            report.XsltPath = missing == "xslt" ? Path.Combine(_dir, "none.xslt") : Write("copy.xslt", CopyXslt);
            report.ReportBuild();

            Assert.Equal(error, report.ErrorMessage);
            Assert.False(File.Exists(report.ReportPath));
        }

        /// <summary>
        /// The first row acts as the header and is never linked. The second row's first field gets
        /// url="True", and its Link joins ImagePath, or the index folder when ImagePath is empty,
        /// with the stored path. Its Text is the stored path, or with ShortLink only the file name.
        /// The plain field gets no url.
        /// </summary>
        [Theory]
        [InlineData(false, false, "\\img\\1.tif")]
        [InlineData(true, true, "1.tif")]
        public void ReportBuildLinksImagePathsOfRowsOnly(bool imagePath, bool shortLink, string text)
        {
            SimpleReport report = Report("\"\\head\\h.tif\",\"B\"\n\"\\img\\1.tif\",\"plain\"\n");
            string root = imagePath ? Path.Combine(_dir, "images") : _dir;
            report.ImagePath = imagePath ? root : "";
            report.ShortLink = shortLink;
            report.ReportBuild();

            XElement[] rows = XDocument.Load(report.ReportPath).Root.Elements("Index").ToArray();
            XElement head = rows[0].Elements("Field").First();
            Assert.Null(head.Attribute("url"));
            Assert.Equal("\\head\\h.tif", head.Value);
            XElement link = rows[1].Elements("Field").First();
            Assert.Equal("True", (string)link.Attribute("url"));
            Assert.Equal(Path.Combine(root, "img\\1.tif"), (string)link.Element("Link"));
            Assert.Equal(text, (string)link.Element("Text"));
            Assert.Null(rows[1].Elements("Field").Last().Attribute("url"));
        }

        [Fact]
        public void ReportBuildWritesOverTheIndexWhenReportPathIsEmpty()
        {
            SimpleReport report = Report("\"a\"\n");
            report.ReportPath = "";
            // An empty ReportPath makes ReportBuild write over the index itself and set ReportPath
            // to it, with no .tmp file left beside it.
            report.ReportBuild();

            Assert.Equal(report.IndexPath, report.ReportPath);
            Assert.Equal("SimpleIndex", XDocument.Load(report.IndexPath).Root.Name.LocalName);
            Assert.False(File.Exists(report.IndexPath + ".tmp"));
        }
    }
}
