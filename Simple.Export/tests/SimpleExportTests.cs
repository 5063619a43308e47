/*
 * Drives SimpleExport end to end in temporary folders. Each run test writes an index text file,
 * builds a job with Job (pointed at the shipped XSLT that FindTemplate locates once), changes a
 * few option fields, calls RunJob, and then reads the XML written under the output folder. Results
 * are judged by ErrorMessage, by the Document elements in the output, and by which files exist
 * afterwards. The job-file tests instead round-trip every writable iSimpleExport property through
 * JobFileSave and JobFileRead. Each test gets its own GUID-named folder, and no test deletes it.
 */
using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Simple.Export;
using Xunit;

namespace Simple.Export.Tests
{
    public class SimpleExportTests
    {
        /// <summary>
        /// Resolved once, when the class is first used; a failure here surfaces as a
        /// type-initialization error in every test of the class.
        /// </summary>
        private static readonly string Template = FindTemplate();

        /// <summary>
        /// The shipped template, found by walking up from the test assembly to the repo root
        /// (CodeBase, since the runner may shadow-copy the assembly elsewhere).
        /// </summary>
        private static string FindTemplate()
        {
            // CodeBase is a file URI; Uri.LocalPath turns it into a plain path and unescapes
            // characters such as spaces.
            string dir = Path.GetDirectoryName(new Uri(typeof(SimpleExportTests).Assembly.CodeBase).LocalPath);
            // Checks each ancestor in turn; at the drive root GetDirectoryName returns null and
            // the next Path.Combine throws, so a missing template ends the search with an
            // exception rather than an endless loop.
            while (!File.Exists(Path.Combine(dir, "SimpleExport", "Templates", "SimpleXml.xslt")))
            {
                dir = Path.GetDirectoryName(dir);
            }
            return Path.Combine(dir, "SimpleExport", "Templates", "SimpleXml.xslt");
        }

        private static string NewFolder()
        {
            // The "N" format is 32 hex digits without hyphens, giving each test a folder no other
            // run shares.
            string dir = Path.Combine(Path.GetTempPath(), "SimpleExportTests", Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            return dir;
        }

        /// <summary>
        /// A job on dir/index.txt writing to dir/out; silent, so no message box ever waits.
        /// </summary>
        private static SimpleExport Job(string dir, string index, string names, string types)
        {
            // Every job reads dir/index.txt, so calling Job twice on one folder replaces the
            // earlier index.
            File.WriteAllText(Path.Combine(dir, "index.txt"), index);
            return new SimpleExport
            {
                IndexFile = Path.Combine(dir, "index.txt"),
                XsltFile = Template,
                OutputFile = Path.Combine(dir, "out"),
                FieldNames = names,
                FieldTypes = types,
                EnableErrorMessageBox = true,
                mSilentMode = true
            };
        }

        /// <summary>
        /// Takes only the root's direct Document children; an output with other content still loads
        /// but yields fewer items, which the length checks catch.
        /// </summary>
        private static XElement[] Documents(string path)
        {
            return XDocument.Load(path).Root.Elements("Document").ToArray();
        }

        [Fact]
        public void JobFileSaveThenReadKeepsEveryValueAndTheVariables()
        {
            string dir = NewFolder();
            var saved = new SimpleExport();
            // Takes every writable property except JobFile and TemplateType, which are checked
            // separately against the path and the type name passed to JobFileSave.
            var properties = typeof(iSimpleExport).GetProperties().Where(p => p.CanWrite && p.Name != "JobFile" && p.Name != "TemplateType").ToArray();
            foreach (var p in properties)
            {
                // Flips each bool from its default and gives every other property its own name
                // plus " value", so two swapped properties fail the comparison; a writable
                // property that is neither bool nor string would make SetValue throw.
                p.SetValue(saved, p.PropertyType == typeof(bool) ? (object)!(bool)p.GetValue(saved) : p.Name + " value");
            }
            // Replaces the generated value with a file name so that the stylesheet line checked at
            // the end has the known href My.xslt.
            saved.XsltFile = Path.Combine(dir, "My.xslt");
            // Rows are added by position as Name, Value, Type, the columns read back below.
            saved.TableVariables.Rows.Add("Batch", "B 7", "TEXT");
            saved.TableVariables.Rows.Add("Day", "Monday", "DATE");
            string path = Path.Combine(dir, "job.set");

            // ErrorMessage is the assertion's user message, shown only when the save fails.
            Assert.True(saved.JobFileSave(path, "SimpleXml"), saved.ErrorMessage);
            var read = new SimpleExport();
            Assert.True(read.JobFileRead(path), read.ErrorMessage);

            Assert.True(read.IsJobFileParsed);
            Assert.Equal(path, read.JobFile);
            Assert.Equal("SimpleXml", read.TemplateType);
            foreach (var p in properties)
            {
                Assert.Equal(p.GetValue(saved), p.GetValue(read));
            }
            Assert.Equal(new[] { "Batch|B 7|TEXT", "Day|Monday|DATE" },
                read.TableVariables.Rows.Cast<System.Data.DataRow>().Select(r => r["Name"] + "|" + r["Value"] + "|" + r["Type"]));
            // File > New takes the XSLT name from this line, up to the closing "?>.
            Assert.Equal("<?xml-stylesheet type=\"text/xsl\" href=\"My.xslt\"?>", File.ReadAllLines(path)[1]);
        }

        /// <summary>
        /// The Batch variable is expected as an attribute of the root, and each index row as a
        /// Document with one child per field name, in index order.
        /// </summary>
        [Fact]
        public void RunJobWritesTheTransformedRowsThroughTheShippedTemplate()
        {
            string dir = NewFolder();
            // Names and types are pipe-separated and paired by position: Title is TEXT and Date is
            // DATE.
            var se = Job(dir, "Invoice 1,2024-01-02\nInvoice 2,2024-02-03\n", "Title|Date", "TEXT|DATE");
            se.TableVariables.Rows.Add("Batch", "B7", "TEXT");

            se.RunJob();

            // An empty ErrorMessage is how these tests recognise a good run.
            Assert.Equal("", se.ErrorMessage);
            var root = XDocument.Load(Path.Combine(dir, "out", "index.xml")).Root;
            Assert.Equal("B7", (string)root.Attribute("Batch"));
            Assert.Equal(new[] { "Invoice 1|2024-01-02", "Invoice 2|2024-02-03" },
                root.Elements("Document").Select(d => d.Element("Title").Value + "|" + d.Element("Date").Value));
        }

        /// <summary>
        /// Worked case: "a1,x,b1,d1" with names A|S|B and types TEXT|SKIP|TEXT gives A=a1 B=b1
        /// Field4=d1. S is dropped by SKIP, and the unnamed fourth column is named from its 1-based
        /// position. In the Tab case the header line and the blank line are expected to yield no
        /// Document.
        /// </summary>
        [Theory]
        [InlineData("Tab", true, "A\tS\tB\tD\n\na1\tx\tb1\td1\na2\tx\tb2\td2\n")]
        [InlineData(",", false, "a1,x,b1,d1\na2,x,b2,d2\n")]
        public void IndexRowsAreSplitNamedAndSkipped(string delimiter, bool skipHeader, string index)
        {
            string dir = NewFolder();
            var se = Job(dir, index, "A|S|B", "TEXT|SKIP|TEXT");
            // "Tab" stands for a tab character, as the first case shows; "," is used as given.
            se.Delimiter = delimiter;
            se.mSkipHeaderRow = skipHeader;

            se.RunJob();

            Assert.Equal("", se.ErrorMessage);
            var docs = Documents(Path.Combine(dir, "out", "index.xml"));
            Assert.Equal(new[] { "A=a1 B=b1 Field4=d1", "A=a2 B=b2 Field4=d2" },
                docs.Select(d => string.Join(" ", d.Elements().Select(e => e.Name + "=" + e.Value))));
        }

        [Fact]
        public void QuotedValuesKeepTheDelimiterInside()
        {
            string dir = NewFolder();
            // The second row is indented three spaces before its opening quote, and its quotes
            // must still group "Doe, Jane" as one field.
            var se = Job(dir, "\"Smith, John\",\"1\"\n   \"Doe, Jane\",\"2\"\n", "Name|No", "TEXT|NUMBER");

            se.RunJob();

            Assert.Equal(new[] { "Smith, John", "Doe, Jane" },
                Documents(Path.Combine(dir, "out", "index.xml")).Select(d => d.Element("Name").Value));
        }

        /// <summary>
        /// With an OUTPUTFILE column, the row value names the file, and doc2, which has no
        /// extension, is expected to become doc2.xml. Without such a column the files are numbered
        /// after the index name: index_1.xml, index_2.xml.
        /// </summary>
        [Theory]
        [InlineData("OUTPUTFILE|TEXT", "doc1.xml", "doc2.xml")]
        [InlineData("TEXT|TEXT", "index_1.xml", "index_2.xml")]
        public void SeparateOutputWritesOneFilePerRowAtItsReplacedPath(string types, string first, string second)
        {
            string dir = NewFolder();
            var se = Job(dir, "doc1.xml,Sales\ndoc2,HR\n", "File|Dept", types);
            se.TableVariables.Rows.Add("Batch", "B7", "TEXT");
            // %Name% placeholders are filled per row: %Batch% from TableVariables gives B7 and
            // %Dept% from the row gives Sales or HR, so each row lands in its own folder.
            se.OutputFile = Path.Combine(dir, "%Batch%", "%Dept%");
            se.mSeparateOutput = true;

            se.RunJob();

            Assert.Equal("", se.ErrorMessage);
            Assert.Single(Documents(Path.Combine(dir, "B7", "Sales", first)));
            Assert.Single(Documents(Path.Combine(dir, "B7", "HR", second)));
        }

        /// <summary>
        /// Copy and Move put a.tif beside the output and reduce the index value to its file name,
        /// and Move also removes the source. Leave keeps the stored path and copies nothing. Base64
        /// replaces the value with the encoded file contents.
        /// </summary>
        [Theory]
        [InlineData("Copy", "a.tif", true, true)]
        [InlineData("Move", "a.tif", true, false)]
        [InlineData("Leave", "\\img\\a.tif", false, true)]
        [InlineData("Base64", "QUFB", false, true)]
        public void SourceFilesAreCopiedMovedLeftOrEncoded(string mode, string value, bool inOutput, bool sourceKept)
        {
            string dir = NewFolder();
            string images = Path.Combine(dir, "images", "img");
            Directory.CreateDirectory(images);
            File.WriteAllText(Path.Combine(images, "a.tif"), "AAA");
            File.WriteAllText(Path.Combine(images, "b.tif"), "BBB");
            var se = Job(dir, "doc1,\\img\\a.tif\ndoc2,\\img\\b.tif\n", "Title|Image", "TEXT|IMAGEPATH");
            se.ImageFolder = Path.Combine(dir, "images");
            // Set together so that exactly one mode is true in each case.
            se.mSourceFilesCopy = mode == "Copy";
            se.mSourceFilesMove = mode == "Move";
            se.mSourceFilesLeave = mode == "Leave";
            se.mSourceFilesToBase64 = mode == "Base64";

            se.RunJob();

            Assert.Equal("", se.ErrorMessage);
            // Only the first Document, for a.tif, is checked; the b.tif row is processed but not
            // asserted.
            Assert.Equal(value, Documents(Path.Combine(dir, "out", "index.xml"))[0].Element("Image").Value);
            Assert.Equal(inOutput, File.Exists(Path.Combine(dir, "out", "a.tif")));
            Assert.Equal(sourceKept, File.Exists(Path.Combine(images, "a.tif")));
        }

        /// <summary>
        /// index.xml already holds one Old document. Overwrite replaces it with the two new rows.
        /// SaveBoth, and the prompt mode in silent mode, keep it and write the new rows to
        /// index_1.xml. Append adds both rows to it, for three in all.
        /// </summary>
        [Theory]
        [InlineData("Overwrite", 2, false)]
        [InlineData("SaveBoth", 1, true)]
        [InlineData("PromptSilent", 1, true)]
        [InlineData("Append", 3, false)]
        public void AnExistingOutputIsOverwrittenKeptOrAppendedTo(string mode, int documentsInFirst, bool secondWritten)
        {
            string dir = NewFolder();
            Directory.CreateDirectory(Path.Combine(dir, "out"));
            string existing = Path.Combine(dir, "out", "index.xml");
            File.WriteAllText(existing, "<Documents><Document><Old>1</Old></Document></Documents>");
            var se = Job(dir, "a\nb\n", "Title", "TEXT");
            se.mDuplicatesOverwrite = mode == "Overwrite";
            se.mDuplicatesSaveBoth = mode == "SaveBoth";
            // Job sets mSilentMode, so the prompt mode is expected to give the same result as
            // SaveBoth.
            se.mDuplicatesPrompt = mode == "PromptSilent";
            se.mAppendAutomatically = mode == "Append";

            se.RunJob();

            Assert.Equal("", se.ErrorMessage);
            Assert.Equal(documentsInFirst, Documents(existing).Length);
            Assert.Equal(secondWritten, File.Exists(Path.Combine(dir, "out", "index_1.xml")));
            if (secondWritten)
            {
                Assert.Equal(2, Documents(Path.Combine(dir, "out", "index_1.xml")).Length);
            }
        }

        /// <summary>
        /// Both rows start with an empty field, so Title is empty; only with mForceXmlClosingTag
        /// set is it written with a separate end tag.
        /// </summary>
        [Theory]
        [InlineData(true, "<Title></Title>")]
        [InlineData(false, "<Title />")]
        public void ForceXmlClosingTagWritesEmptyElementsInFull(bool force, string expected)
        {
            string dir = NewFolder();
            var se = Job(dir, ",x\n,y\n", "Title|Code", "TEXT|TEXT");
            se.mForceXmlClosingTag = force;

            se.RunJob();

            Assert.Contains(expected, File.ReadAllText(Path.Combine(dir, "out", "index.xml")));
        }

        /// <summary>
        /// The backup is expected whether or not the image exists, while the index may be deleted
        /// only when the run succeeds, which here means when a.tif exists.
        /// </summary>
        [Theory]
        [InlineData(true)]
        [InlineData(false)]
        public void IndexIsBackedUpAndRemovedOnlyAfterAGoodRun(bool imageExists)
        {
            string dir = NewFolder();
            if (imageExists) File.WriteAllText(Path.Combine(dir, "a.tif"), "AAA");
            var se = Job(dir, "doc1,\\a.tif\ndoc2,\\a.tif\n", "Title|Image", "TEXT|IMAGEPATH");
            se.ImageFolder = dir;
            se.mSourceFilesLeave = true;
            se.mBackupSourceFile = true;
            // Leave keeps a.tif in place, so both rows can resolve the same image.
            se.mRemoveProcessedIndexFiles = true;

            se.RunJob();

            // The backup is an exact copy under a Backup folder beside the index, made even when
            // the run then fails.
            Assert.Equal("doc1,\\a.tif\ndoc2,\\a.tif\n", File.ReadAllText(Path.Combine(dir, "Backup", "index.txt")));
            Assert.Equal(!imageExists, File.Exists(se.IndexFile));
        }

        [Fact]
        public void ProcessingLogGetsTimestampedLinesOfTheRun()
        {
            string dir = NewFolder();
            var se = Job(dir, "a\nb\n", "Title", "TEXT");
            se.mEnableProcessingLog = true;

            se.RunJob();

            // The log sits in one machine-wide folder under CommonApplicationData that every run
            // shares, so the next line keeps only the lines naming this test's unique folder.
            string log = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
                "Simple Software", "SimpleExport", "Log", "SimpleExport.log");
            var lines = File.ReadAllLines(log).Where(l => l.Contains(dir)).ToArray();
            Assert.Contains(lines, l => l.Contains("Completed"));
            // Each kept line must begin with yyyy-MM-dd HH:mm:ss followed by a space.
            Assert.All(lines, l => Assert.Matches(@"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d ", l));
        }

        /// <summary>
        /// Each case breaks one input of a job that Job built as valid. The message must contain
        /// the given text, and the out folder must not exist, so the failure has to be found before
        /// any output is created.
        /// </summary>
        [Theory]
        [InlineData("index", "Index file not found")]
        [InlineData("xslt", "XSLT template file not found")]
        [InlineData("output", "Output path is empty")]
        [InlineData("image", "Image file not found")]
        public void RunJobErrorsEndInErrorMessageAndWriteNothing(string missing, string message)
        {
            string dir = NewFolder();
            var se = Job(dir, "doc1,\\a.tif\ndoc2,\\a.tif\n", "Title|Image", "TEXT|IMAGEPATH");
            se.ImageFolder = dir;
            File.WriteAllText(Path.Combine(dir, "a.tif"), "AAA");
            if (missing == "index") File.Delete(se.IndexFile);
            if (missing == "xslt") se.XsltFile = Path.Combine(dir, "none.xslt");
            // A single space rather than an empty string checks that whitespace-only output counts
            // as empty.
            if (missing == "output") se.OutputFile = " ";
            // Both rows point at the same a.tif, so deleting it makes the first row fail.
            if (missing == "image") File.Delete(Path.Combine(dir, "a.tif"));

            se.RunJob();

            Assert.Contains(message, se.ErrorMessage);
            Assert.False(Directory.Exists(Path.Combine(dir, "out")));
        }

        /// <summary>
        /// The cases are truncated XML, a well-formed file with the wrong root, and no file at all.
        /// </summary>
        [Theory]
        [InlineData("<SimpleExportJob><Delimiter>,</Deli")]
        [InlineData("<Other />")]
        [InlineData(null)]
        public void ABrokenOrMissingJobFileIsNotRead(string content)
        {
            string dir = NewFolder();
            string path = Path.Combine(dir, "job.sej");
            // With null, job.sej is never created.
            if (content != null) File.WriteAllText(path, content);
            var se = new SimpleExport();

            Assert.False(se.JobFileRead(path));
            Assert.False(se.IsJobFileParsed);
            Assert.NotEqual("", se.ErrorMessage);
        }
    }
}
