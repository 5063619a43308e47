/*
 * Holds the settings of one export job, reads and writes them as an XML job file, and runs the
 * export. JobFileRead and JobFileSave use reflection to map each property name in JobValues to a
 * child element of a SimpleExportJob root, plus TemplateType and a Variables list. RunJob first
 * checks the paths and can back up the index. ReadIndex then turns the index into rows of typed
 * fields, every image is verified, and the rows go as an Index/Record/Field document through the
 * compiled XSLT, into one output file or one per row. Variables are both XSLT parameters and
 * %Name% placeholders in the output path, and failures are reported through ErrorMessage rather
 * than thrown.
 */
using System;
using System.IO;
using System.Text;
using System.Xml;
using System.Xml.Xsl;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Simple.Export
{
    /// <summary>
    /// Exports a delimited index file through an XSLT template, and reads and writes job files
    /// </summary>
    [Guid("8579AB98-D720-4E87-A339-08E171F6DE51"), ComVisible(true), ClassInterface(ClassInterfaceType.None), ComDefaultInterface(typeof(Simple.Export.iSimpleExport))]
    public class SimpleExport : iSimpleExport
    {
        #region ' Fields
        /// <summary>
        /// Root element name a job file must have; JobFileRead refuses any other root and
        /// JobFileSave writes this one.
        /// </summary>
        private const string JobRoot = "SimpleExportJob";
        /// <summary>
        /// The constructor calls New, which assigns every field again, so the values in New are the
        /// ones that take effect.
        /// </summary>
        private string _delimiter = ",";
        private string _imageFolder = string.Empty;
        private string _indexFile = string.Empty;
        private string _outputFile = string.Empty;
        private string _xsltFile = string.Empty;
        private string _jobFile = string.Empty;
        private string _errorMessage = string.Empty;
        private string _fieldNames = string.Empty;
        private string _fieldTypes = string.Empty;
        private string _templateType = string.Empty;
        private bool _isJobFileParsed = false;
        private bool _enableErrorMessageBox = false;
        private bool _runningAsService = false;
        /// <summary>
        /// Starts with the Name, Value and Type columns; the TableVariables setter replaces null
        /// with a fresh empty table, so Variables() always has a table to read.
        /// </summary>
        private DataTable _tableVariables = NewVariablesTable();
        private bool _appendAutomatically = false;
        private bool _backupSourceFile = true;
        private bool _duplicatesOverwrite = true;
        private bool _duplicatesPrompt = false;
        private bool _duplicatesSaveBoth = false;
        private bool _enableProcessingLog = false;
        private bool _removeProcessedIndexFiles = false;
        private bool _separateOutput = false;
        private bool _silentMode = false;
        private bool _skipHeaderRow = false;
        private bool _sourceFilesCopy = true;
        private bool _sourceFilesLeave = false;
        private bool _forceXmlClosingTag = false;
        private bool _sourceFilesMove = false;
        private bool _sourceFilesToBase64 = false;
        #endregion

        #region ' Properties
        public string Delimiter
        {
            get { return _delimiter; }
            // Null becomes empty, which RunJob then refuses; any "Tab" in the text is read as a
            // tab character by ReadIndex.
            set { _delimiter = value ?? string.Empty; }
        }
        public string ImageFolder
        {
            get { return _imageFolder; }
            set { _imageFolder = value ?? string.Empty; }
        }
        public string IndexFile
        {
            get { return _indexFile; }
            set { _indexFile = value ?? string.Empty; }
        }
        public string OutputFile
        {
            get { return _outputFile; }
            set { _outputFile = value ?? string.Empty; }
        }
        public string XsltFile
        {
            get { return _xsltFile; }
            set { _xsltFile = value ?? string.Empty; }
        }
        public string JobFile
        {
            get { return _jobFile; }
            set { _jobFile = value ?? string.Empty; }
        }
        public string ErrorMessage
        {
            // Cleared at the start of JobFileRead, JobFileSave and RunJob and by New, and filled
            // on failure, so it describes the most recent of these calls.
            get { return _errorMessage; }
        }
        public string FieldNames
        {
            get { return _fieldNames; }
            set { _fieldNames = value ?? string.Empty; }
        }
        public string FieldTypes
        {
            get { return _fieldTypes; }
            set { _fieldTypes = value ?? string.Empty; }
        }
        public string TemplateType
        {
            get { return _templateType; }
            set { _templateType = value ?? string.Empty; }
        }
        public bool IsJobFileParsed
        {
            // True only after a successful JobFileRead; a read that fails and New both set it back
            // to false.
            get { return _isJobFileParsed; }
        }
        public bool EnableErrorMessageBox
        {
            get { return _enableErrorMessageBox; }
            set { _enableErrorMessageBox = value; }
        }
        /// <summary>
        /// A service run shows no message box, like silent mode.
        /// </summary>
        public bool RunningAsService
        {
            get { return _runningAsService; }
            set { _runningAsService = value; }
        }
        /// <summary>
        /// Variables with the columns Name, Value, Type; a table without columns has no variables.
        /// </summary>
        public DataTable TableVariables
        {
            get { return _tableVariables; }
            set { _tableVariables = value ?? NewVariablesTable(); }
        }
        /// <summary>
        /// The m-prefixed switches are saved in job files under these exact names, because
        /// JobValues finds them by reflection; renaming one changes the element name job files use.
        /// </summary>
        public bool mAppendAutomatically
        {
            get { return _appendAutomatically; }
            set { _appendAutomatically = value; }
        }
        public bool mBackupSourceFile
        {
            get { return _backupSourceFile; }
            set { _backupSourceFile = value; }
        }
        /// <summary>
        /// WriteOutput overwrites an existing file unless appending applies, SaveBoth is set, or a
        /// Prompt is answered No.
        /// </summary>
        public bool mDuplicatesOverwrite
        {
            get { return _duplicatesOverwrite; }
            set { _duplicatesOverwrite = value; }
        }
        public bool mDuplicatesPrompt
        {
            get { return _duplicatesPrompt; }
            set { _duplicatesPrompt = value; }
        }
        public bool mDuplicatesSaveBoth
        {
            get { return _duplicatesSaveBoth; }
            set { _duplicatesSaveBoth = value; }
        }
        public bool mEnableProcessingLog
        {
            get { return _enableProcessingLog; }
            set { _enableProcessingLog = value; }
        }
        public bool mRemoveProcessedIndexFiles
        {
            get { return _removeProcessedIndexFiles; }
            set { _removeProcessedIndexFiles = value; }
        }
        public bool mSeparateOutput
        {
            get { return _separateOutput; }
            set { _separateOutput = value; }
        }
        public bool mSilentMode
        {
            get { return _silentMode; }
            set { _silentMode = value; }
        }
        public bool mSkipHeaderRow
        {
            get { return _skipHeaderRow; }
            set { _skipHeaderRow = value; }
        }
        /// <summary>
        /// PlaceImage checks Base64 first, then Move, then Copy (only if Leave is not also set);
        /// with none of them the image path stays as written in the index.
        /// </summary>
        public bool mSourceFilesCopy
        {
            get { return _sourceFilesCopy; }
            set { _sourceFilesCopy = value; }
        }
        public bool mSourceFilesLeave
        {
            get { return _sourceFilesLeave; }
            set { _sourceFilesLeave = value; }
        }
        public bool mForceXmlClosingTag
        {
            get { return _forceXmlClosingTag; }
            set { _forceXmlClosingTag = value; }
        }
        public bool mSourceFilesMove
        {
            get { return _sourceFilesMove; }
            set { _sourceFilesMove = value; }
        }
        public bool mSourceFilesToBase64
        {
            get { return _sourceFilesToBase64; }
            set { _sourceFilesToBase64 = value; }
        }
        #endregion

        /// <summary>
        /// Creates an instance of SimpleExport class with the defaults
        /// </summary>
        public SimpleExport()
        {
            // Going through New gives a new instance exactly the same defaults as a reset one.
            New();
        }

        /// <summary>
        /// Resets the defaults
        /// </summary>
        public void New()
        {
            _delimiter = ",";
            _imageFolder = _indexFile = _outputFile = _xsltFile = _jobFile = string.Empty;
            _errorMessage = _fieldNames = _fieldTypes = _templateType = string.Empty;
            _isJobFileParsed = _enableErrorMessageBox = _runningAsService = false;
            _tableVariables = NewVariablesTable();
            _appendAutomatically = _duplicatesPrompt = _duplicatesSaveBoth = false;
            _enableProcessingLog = _removeProcessedIndexFiles = _separateOutput = false;
            _silentMode = _skipHeaderRow = _sourceFilesLeave = _forceXmlClosingTag = false;
            _sourceFilesMove = _sourceFilesToBase64 = false;
            // Backup, Copy and Overwrite are the only switches that default to true; New also
            // drops any variables table the caller set.
            _backupSourceFile = _sourceFilesCopy = _duplicatesOverwrite = true;
        }

        #region ' Job file
        /// <summary>
        /// The iSimpleExport values kept in a job file, one element each, in file order
        /// </summary>
        private static readonly string[] JobValues = { "Delimiter", "ImageFolder", "IndexFile", "OutputFile", "XsltFile",
            "FieldNames", "FieldTypes", "EnableErrorMessageBox", "mAppendAutomatically", "mBackupSourceFile",
            "mDuplicatesOverwrite", "mDuplicatesPrompt", "mDuplicatesSaveBoth", "mEnableProcessingLog",
            "mRemoveProcessedIndexFiles", "mSeparateOutput", "mSilentMode", "mSkipHeaderRow", "mSourceFilesCopy",
            "mSourceFilesLeave", "mForceXmlClosingTag", "mSourceFilesMove", "mSourceFilesToBase64" };

        /// <summary>
        /// Reads a job (.sej) or template (.set) file; values missing from it get their defaults
        /// </summary>
        /// <returns>Returns true when the file was read</returns>
        public bool JobFileRead(string JobFilePath)
        {
            // Both are reset first, so a read that fails leaves a message and IsJobFileParsed
            // false.
            _errorMessage = string.Empty;
            _isJobFileParsed = false;
            try
            {
                XmlDocument doc = new XmlDocument();
                // A missing file or malformed XML throws here; the catch turns it into
                // ErrorMessage and a false result.
                doc.Load(JobFilePath);
                XmlElement root = doc.DocumentElement;
                // A well-formed XML file of another kind is refused before any property is
                // changed.
                if (root.Name != JobRoot)
                {
                    _errorMessage = "Not a SimpleExport job file: " + JobFilePath;
                    return false;
                }
                // A fresh instance supplies the default for each value the file lacks, so a
                // missing element resets that property instead of keeping its current value.
                SimpleExport defaults = new SimpleExport();
                foreach (string name in JobValues)
                {
                    // Each JobValues entry must match a public property name exactly for this
                    // lookup to succeed.
                    PropertyInfo property = typeof(SimpleExport).GetProperty(name);
                    XmlNode node = root.SelectSingleNode(name);
                    bool flag;
                    object value = property.GetValue(defaults);
                    // bool.TryParse ignores case, so True and false both read; text it cannot
                    // parse keeps the default, e.g. <mSilentMode>yes</mSilentMode> leaves
                    // mSilentMode false.
                    if (node != null && property.PropertyType == typeof(bool))
                    {
                        value = bool.TryParse(node.InnerText, out flag) ? flag : value;
                    }
                    else if (node != null)
                    {
                        // Strings are taken verbatim, so an element that is present but empty
                        // gives an empty string, not the default.
                        value = node.InnerText;
                    }
                    // The value is assigned through the public setter, so its null-to-empty rule
                    // applies.
                    property.SetValue(this, value);
                }
                // TemplateType is outside JobValues; when absent it becomes empty rather than
                // taking a default.
                XmlNode type = root.SelectSingleNode("TemplateType");
                TemplateType = type == null ? string.Empty : type.InnerText;
                DataTable table = NewVariablesTable();
                // Each Variable element adds one row in Name, Value, Type order; a missing child
                // gives an empty string, and rows with a blank Name are later skipped by
                // Variables().
                foreach (XmlElement variable in root.SelectNodes("Variables/Variable"))
                {
                    table.Rows.Add(variable["Name"] == null ? string.Empty : variable["Name"].InnerText,
                        variable["Value"] == null ? string.Empty : variable["Value"].InnerText,
                        variable["Type"] == null ? string.Empty : variable["Type"].InnerText);
                }
                // The whole table is replaced, so variables set before the read are dropped.
                TableVariables = table;
                // JobFile is set only on success, so it names the last file read.
                JobFile = JobFilePath;
                _isJobFileParsed = true;
                return true;
            }
            catch (Exception x)
            {
                _errorMessage = "Job file not read: " + x.Message;
                return false;
            }
        }

        /// <summary>
        /// Writes every value to a job file; a .set template also names its XSLT in a stylesheet line
        /// </summary>
        /// <returns>Returns true when the file was written</returns>
        public bool JobFileSave(string JobFilePath, string TemplateType)
        {
            _errorMessage = string.Empty;
            try
            {
                XmlWriterSettings settings = new XmlWriterSettings();
                settings.Indent = true;
                // UTF-8 without a byte order mark.
                settings.Encoding = new UTF8Encoding(false);
                using (XmlWriter w = XmlWriter.Create(JobFilePath, settings))
                {
                    w.WriteStartDocument();
                    // File > New reads the XSLT name from this line: href must end it.
                    if (string.Equals(Path.GetExtension(JobFilePath), ".set", StringComparison.OrdinalIgnoreCase))
                    {
                        // Only the file name of XsltFile goes into href, not its folder.
                        w.WriteProcessingInstruction("xml-stylesheet", "type=\"text/xsl\" href=\"" + Path.GetFileName(XsltFile) + "\"");
                    }
                    w.WriteStartElement(JobRoot);
                    // This is the method parameter, which hides the property; the TemplateType
                    // property itself is left unchanged.
                    w.WriteElementString("TemplateType", TemplateType ?? string.Empty);
                    foreach (string name in JobValues)
                    {
                        // Convert.ToString writes booleans as True or False, which bool.TryParse
                        // in JobFileRead reads back; elements follow JobValues order, although
                        // reading finds them by name.
                        w.WriteElementString(name, Convert.ToString(typeof(SimpleExport).GetProperty(name).GetValue(this)));
                    }
                    w.WriteStartElement("Variables");
                    // Only variables with a non-blank name are written, their names trimmed by
                    // Variables().
                    foreach (string[] variable in Variables())
                    {
                        w.WriteStartElement("Variable");
                        w.WriteElementString("Name", variable[0]);
                        w.WriteElementString("Value", variable[1]);
                        w.WriteElementString("Type", variable[2]);
                        w.WriteEndElement();
                    }
                    w.WriteEndElement();
                    w.WriteEndElement();
                    w.WriteEndDocument();
                }
                return true;
            }
            catch (Exception x)
            {
                _errorMessage = "Job file not saved: " + x.Message;
                return false;
            }
        }
        #endregion

        #region ' Export
        /// <summary>
        /// Exports the index file through the XSLT template; errors go to ErrorMessage
        /// </summary>
        public void RunJob()
        {
            _errorMessage = string.Empty;
            try
            {
                Log("Start: " + IndexFile);
                // Checks run in this order and stop at the first failure, before any file is
                // copied or written.
                if (!File.Exists(IndexFile)) { Fail("Index file not found: " + IndexFile); return; }
                if (!File.Exists(XsltFile)) { Fail("XSLT template file not found: " + XsltFile); return; }
                if (OutputFile.Trim().Length == 0) { Fail("Output path is empty."); return; }
                // An empty delimiter is refused here, before ReadIndex splits on it.
                if (Delimiter.Length == 0) { Fail("Check delimiter."); return; }
                if (mBackupSourceFile)
                {
                    // A Backup folder beside the index file, so a * pattern does not pick the copy up.
                    string backup = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(IndexFile)), "Backup");
                    Directory.CreateDirectory(backup);
                    // An earlier backup with the same file name is overwritten.
                    File.Copy(IndexFile, Path.Combine(backup, Path.GetFileName(IndexFile)), true);
                }
                List<List<ExportField>> rows = ReadIndex();
                // Every image is checked before anything is written.
                foreach (ExportField field in rows.SelectMany(r => r).Where(f => f.Source.Length > 0))
                {
                    // One missing image ends the job with no output written, although the backup
                    // may already have been made.
                    if (!File.Exists(field.Source)) { Fail("Image file not found: " + field.Source); return; }
                }
                XslCompiledTransform xslt = new XslCompiledTransform();
                // Load compiles the template; a template that fails to compile throws and is
                // reported by the catch below.
                xslt.Load(XsltFile);
                XsltArgumentList arguments = new XsltArgumentList();
                foreach (string[] variable in Variables())
                {
                    // AddParam throws on a name already added, so the first variable with a given
                    // name wins and later duplicates are skipped; values are passed as strings.
                    if (arguments.GetParam(variable[0], string.Empty) == null)
                    {
                        arguments.AddParam(variable[0], string.Empty, variable[1]);
                    }
                }
                // Each row gets its own file numbered from 1: with output folder C:\out and index
                // a.txt, rows without an OUTPUTFILE field become a_1.xml, a_2.xml and so on.
                if (mSeparateOutput)
                {
                    for (int i = 0; i < rows.Count; i++)
                    {
                        WriteOutput(xslt, arguments, new List<List<ExportField>> { rows[i] }, OutputPath(rows[i], i + 1));
                    }
                }
                else
                {
                    WriteOutput(xslt, arguments, rows, OutputPath(null, 0));
                }
                // The index is deleted only after all output is written; any earlier failure jumps
                // to the catch and leaves it in place.
                if (mRemoveProcessedIndexFiles)
                {
                    File.Delete(IndexFile);
                }
                Log("Completed: " + IndexFile + " (" + rows.Count + " rows)");
            }
            catch (Exception x)
            {
                // Any exception from the steps above reaches the caller as ErrorMessage, not as an
                // exception.
                Fail(x.Message);
            }
        }

        /// <summary>
        /// Splits the index file into rows of named, typed fields, SKIP columns left out
        /// </summary>
        private List<List<ExportField>> ReadIndex()
        {
            // Any "Tab" in the delimiter becomes a tab character, so a job file can hold the word
            // for a tab-delimited index.
            string delimiter = Delimiter.Replace("Tab", "\t");
            // Names and types are |-separated and matched to columns by position; an empty
            // FieldNames splits into one empty entry, so every column falls back to FieldN.
            string[] names = FieldNames.Split('|');
            string[] types = FieldTypes.Split('|');
            List<List<ExportField>> rows = new List<List<ExportField>>();
            // Lines are trimmed and blank ones dropped before the header is removed, so the header
            // is the first non-blank line.
            List<string> lines = File.ReadAllLines(IndexFile).Select(s => s.Trim()).Where(s => s.Length > 0).ToList();
            if (mSkipHeaderRow && lines.Count > 0)
            {
                lines.RemoveAt(0);
            }
            foreach (string line in lines)
            {
                // As frmFields splits: quoted fields first, else the bare delimiter.
                string[] values = line.Split(new string[] { "\"" + delimiter + "\"" }, StringSplitOptions.None);
                if (values.Length == 1)
                {
                    values = line.Split(new string[] { delimiter }, StringSplitOptions.None);
                }
                List<ExportField> row = new List<ExportField>();
                for (int i = 0; i < values.Length; i++)
                {
                    ExportField field = new ExportField();
                    // Columns without a name get Field plus their 1-based position, e.g. the
                    // fourth column Field4; types default to TEXT and are upper-cased, so skip and
                    // Skip both count as SKIP.
                    field.Name = i < names.Length && names[i].Trim().Length > 0 ? names[i].Trim() : "Field" + (i + 1);
                    field.Type = i < types.Length && types[i].Trim().Length > 0 ? types[i].Trim().ToUpperInvariant() : "TEXT";
                    field.Value = RemoveQuotes(values[i]);
                    // SKIP columns are dropped only after the index i is used, so later columns
                    // keep their positional names and types.
                    if (field.Type == "SKIP") continue;
                    if (field.Type == "IMAGEPATH" && field.Value.Length > 0)
                    {
                        // Without an image folder, images are found beside the index file, as SimpleReport does.
                        string folder = ImageFolder.Length > 0 ? ImageFolder : Path.GetDirectoryName(Path.GetFullPath(IndexFile));
                        // The leading backslash is removed so Path.Combine does not treat the
                        // value as rooted, and backslashes become the platform separator:
                        // \img\1.tif with folder D:\data gives D:\data\img\1.tif.
                        field.Source = Path.Combine(folder, RemoveSlash(field.Value).Replace('\\', Path.DirectorySeparatorChar));
                    }
                    row.Add(field);
                }
                // A row holds only its non-SKIP fields, so rows from lines with different column
                // counts differ in length.
                rows.Add(row);
            }
            return rows;
        }

        /// <summary>
        /// Works out the output file of a row (separate output) or of the whole index (row null)
        /// </summary>
        private string OutputPath(List<ExportField> row, int number)
        {
            string path = OutputFile.Trim();
            foreach (string[] variable in Variables())
            {
                // Variables are substituted before fields, so when a variable and a field share a
                // name, the variable's value is used.
                path = path.Replace("%" + variable[0] + "%", variable[1]);
            }
            if (row != null)
            {
                foreach (ExportField field in row)
                {
                    // Field placeholders are filled only per row; with combined output a %Field%
                    // placeholder stays in the path as text.
                    path = path.Replace("%" + field.Name + "%", field.Value);
                }
            }
            // A path counts as a folder when it exists as one or has no extension:
            // C:\out\result.xml gives folder C:\out, name result, extension .xml, while C:\out
            // gives the index file's name with .xml.
            bool isFolder = Directory.Exists(path) || !Path.HasExtension(path);
            string folder = isFolder ? path : Path.GetDirectoryName(Path.GetFullPath(path));
            string name = isFolder ? Path.GetFileNameWithoutExtension(IndexFile) : Path.GetFileNameWithoutExtension(path);
            string extension = isFolder ? ".xml" : Path.GetExtension(path);
            if (row != null)
            {
                ExportField named = row.FirstOrDefault(f => f.Type == "OUTPUTFILE" && f.Value.Length > 0);
                // An OUTPUTFILE field names the row's file directly, otherwise name_number is
                // used; a name without an extension gets the output's, e.g. INV42 with output
                // C:\out\x.xml gives C:\out\INV42.xml.
                string file = named != null ? RemoveSlash(named.Value) : name + "_" + number + extension;
                return Path.Combine(folder, Path.HasExtension(file) ? file : file + extension);
            }
            return Path.Combine(folder, name + extension);
        }

        /// <summary>
        /// Places the images, transforms the rows and writes (or appends to) one output file
        /// </summary>
        private void WriteOutput(XslCompiledTransform xslt, XsltArgumentList arguments, List<List<ExportField>> rows, string path)
        {
            // The folder is created first, since placeholders can produce folders that do not
            // exist yet.
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(path)));
            bool append = false;
            if (File.Exists(path))
            {
                // Appending applies only to combined output; separate per-row files are never
                // appended to.
                append = mAppendAutomatically && !mSeparateOutput;
                // The explicit choices win over the default Overwrite.
                if (!append && (mDuplicatesSaveBoth || (mDuplicatesPrompt && !AskOverwrite(path))))
                {
                    // With out.xml and out_1.xml present, the new file becomes out_2.xml.
                    path = NextFreeName(path);
                }
            }
            // Taken after any renaming, so images are placed beside the file actually written.
            string folder = Path.GetDirectoryName(Path.GetFullPath(path));
            XmlDocument input = new XmlDocument();
            // The transform always receives Index, then Record per row, then Field per field, with
            // Name and Type attributes and the value as text; the XSLT has to match this shape.
            XmlElement index = input.CreateElement("Index");
            input.AppendChild(index);
            foreach (List<ExportField> row in rows)
            {
                XmlElement record = input.CreateElement("Record");
                index.AppendChild(record);
                foreach (ExportField field in row)
                {
                    XmlElement element = input.CreateElement("Field");
                    element.SetAttribute("Name", field.Name);
                    element.SetAttribute("Type", field.Type);
                    // Image fields carry the placed file name or Base64 text instead of the index
                    // value; placement happens per output, so with separate output each call
                    // handles only its own row's images.
                    element.InnerText = field.Source.Length > 0 ? PlaceImage(field, folder) : field.Value;
                    record.AppendChild(element);
                }
            }
            if (append)
            {
                // The new output's records are added to the root of the existing file.
                MemoryStream ms = new MemoryStream();
                // The result is transformed into memory first so it can be parsed and merged into
                // the existing file.
                using (XmlWriter w = XmlWriter.Create(ms, xslt.OutputSettings))
                {
                    xslt.Transform(input, arguments, w);
                }
                ms.Position = 0;
                XmlDocument added = new XmlDocument();
                added.Load(ms);
                XmlDocument existing = new XmlDocument();
                existing.Load(path);
                // Only the children of the new root are copied into the existing root, e.g.
                // <Export><Item/></Export> appended to the same gives one root with two Item
                // elements.
                foreach (XmlNode node in added.DocumentElement.ChildNodes)
                {
                    existing.DocumentElement.AppendChild(existing.ImportNode(node, true));
                }
                // The existing file is rewritten whole with the template's output settings and,
                // when set, the full-closing-tag writer.
                using (XmlWriter w = CreateWriter(path, xslt.OutputSettings))
                {
                    existing.Save(w);
                }
            }
            else
            {
                using (XmlWriter w = CreateWriter(path, xslt.OutputSettings))
                {
                    xslt.Transform(input, arguments, w);
                }
            }
            Log((append ? "Appended: " : "Written: ") + path);
        }

        /// <summary>
        /// Copies, moves, leaves or encodes an image; returns the field's new value
        /// </summary>
        private string PlaceImage(ExportField field, string folder)
        {
            string name = Path.GetFileName(field.Source);
            string target = Path.Combine(folder, name);
            // Compared without case so an image already at the target is neither copied nor moved
            // onto itself.
            bool same = string.Equals(Path.GetFullPath(field.Source), Path.GetFullPath(target), StringComparison.OrdinalIgnoreCase);
            // The explicit choices win over the default Copy.
            if (mSourceFilesToBase64)
            {
                // Base64 embeds the file's bytes in the output and leaves the source file where it
                // is.
                return Convert.ToBase64String(File.ReadAllBytes(field.Source));
            }
            if (mSourceFilesMove)
            {
                if (!same)
                {
                    // A file of the same name at the target is removed first, because File.Move
                    // throws when the destination exists.
                    if (File.Exists(target)) File.Delete(target);
                    File.Move(field.Source, target);
                }
                // Moved or copied images are referenced by file name only, relative to the output
                // folder.
                return name;
            }
            if (mSourceFilesCopy && !mSourceFilesLeave)
            {
                if (!same) File.Copy(field.Source, target, true);
                return name;
            }
            // Leave, or Copy turned off, keeps the value exactly as the index gave it.
            return field.Value;
        }

        /// <summary>
        /// Opens the output writer; Force XML Closing Tag writes empty elements with full closing tags
        /// </summary>
        private XmlWriter CreateWriter(string path, XmlWriterSettings settings)
        {
            // The settings are the template's output settings, so encoding and indentation follow
            // the XSLT.
            XmlWriter w = XmlWriter.Create(path, settings);
            return mForceXmlClosingTag ? new XmlTextWriterFull2(w) : w;
        }

        /// <summary>
        /// Asks whether an existing output file is overwritten; silent and service runs keep both
        /// </summary>
        private bool AskOverwrite(string path)
        {
            // False makes WriteOutput keep both files, so unattended runs with prompting on never
            // overwrite.
            if (mSilentMode || RunningAsService) return false;
            return MessageBox.Show("The file " + path + " exists. Overwrite it?\n(No keeps both files.)", "SimpleExport", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes;
        }

        /// <summary>
        /// Returns the first name_1.ext, name_2.ext ... that does not exist
        /// </summary>
        private string NextFreeName(string path)
        {
            string folder = Path.GetDirectoryName(Path.GetFullPath(path));
            string name = Path.GetFileNameWithoutExtension(path);
            string extension = Path.GetExtension(path);
            int i = 1;
            while (File.Exists(Path.Combine(folder, name + "_" + i + extension))) i++;
            return Path.Combine(folder, name + "_" + i + extension);
        }
        #endregion

        #region ' Helpers
        /// <summary>
        /// One index field; Source is the image file of an IMAGEPATH field
        /// </summary>
        private class ExportField
        {
            public string Name = string.Empty;
            public string Type = string.Empty;
            public string Value = string.Empty;
            /// <summary>
            /// Empty unless the field is an IMAGEPATH with a value; a non-empty Source marks the
            /// field for the image check and for PlaceImage.
            /// </summary>
            public string Source = string.Empty;
        }

        /// <summary>
        /// Sets ErrorMessage, logs it and shows it when message boxes are allowed
        /// </summary>
        private void Fail(string message)
        {
            // Only the latest message is kept, replacing any earlier one.
            _errorMessage = message;
            Log("Error: " + message);
            if (EnableErrorMessageBox && !mSilentMode && !RunningAsService)
            {
                try
                {
                    MessageBox.Show(message, "SimpleExport", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                catch
                {
                    // Without a display the message stays in ErrorMessage only.
                }
            }
        }

        /// <summary>
        /// Appends a timestamped line to SimpleExport.log when the processing log is enabled
        /// </summary>
        private void Log(string message)
        {
            if (!mEnableProcessingLog) return;
            try
            {
                // The log is under the common application data folder, shared by all users of the
                // machine.
                string folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Simple Software", "SimpleExport", "Log");
                Directory.CreateDirectory(folder);
                File.AppendAllText(Path.Combine(folder, "SimpleExport.log"), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + " " + message + Environment.NewLine);
            }
            catch
            {
                // A log that cannot be written does not stop the export.
            }
        }

        /// <summary>
        /// Returns the variables with a name as Name, Value, Type
        /// </summary>
        private List<string[]> Variables()
        {
            List<string[]> list = new List<string[]>();
            DataTable table = TableVariables;
            // A table without a Name column yields nothing; Value and Type are optional and read
            // as empty when their columns are absent.
            if (!table.Columns.Contains("Name")) return list;
            foreach (DataRow row in table.Rows)
            {
                // Convert.ToString turns DBNull into an empty string, so a row with no name is
                // skipped.
                string name = Convert.ToString(row["Name"]).Trim();
                if (name.Length == 0) continue;
                string value = table.Columns.Contains("Value") ? Convert.ToString(row["Value"]) : string.Empty;
                string type = table.Columns.Contains("Type") ? Convert.ToString(row["Type"]) : string.Empty;
                list.Add(new string[] { name, value, type });
            }
            return list;
        }

        private static DataTable NewVariablesTable()
        {
            // JobFileRead adds rows by position, so the column order Name, Value, Type matters.
            DataTable table = new DataTable("Variables");
            table.Columns.Add("Name");
            table.Columns.Add("Value");
            table.Columns.Add("Type");
            return table;
        }

        /// <summary>
        /// Strips at most one quote from each end and leaves inner quotes; a lone quote becomes an
        /// empty string.
        /// </summary>
        private static string RemoveQuotes(string value)
        {
            if (value.StartsWith("\"")) value = value.Substring(1);
            if (value.EndsWith("\"")) value = value.Substring(0, value.Length - 1);
            return value;
        }

        private static string RemoveSlash(string path)
        {
            // Only one leading backslash is removed.
            return path.StartsWith("\\") ? path.Substring(1) : path;
        }
        #endregion
    }
}
