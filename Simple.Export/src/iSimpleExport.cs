/*
 * Declares a COM-visible, dispatch-only contract through which late-bound clients configure and
 * run an export. String properties carry paths, the delimiter and field lists, boolean properties
 * carry options, and the methods cover job files and running. Members are resolved by name at
 * runtime, so renaming any of them breaks existing callers.
 */
using System.Runtime.InteropServices;
using System;

namespace Simple.Export
{
    /// <summary>
    /// This fixed Guid is the interface ID recorded in the registry and type library; changing it
    /// orphans existing registrations.
    /// </summary>
    [Guid("20516EB3-CD28-447F-9F64-265C62E53DED")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface iSimpleExport
    {
        void New();
        void RunJob();
        bool JobFileRead(string JobFilePath);
        bool JobFileSave(string JobFilePath, string TemplateType);
        string Delimiter { get; set; }
        string ImageFolder { get; set; }
        string IndexFile { get; set; }
        string OutputFile { get; set; }
        string XsltFile { get; set; }
        string JobFile { get; set; }
        /// <summary>
        /// Get-only, so clients can read it but never set it.
        /// </summary>
        string ErrorMessage { get; }
        string FieldNames { get; set; }
        string FieldTypes { get; set; }
        string TemplateType { get; set; }
        bool IsJobFileParsed { get; }
        bool EnableErrorMessageBox { get; set; }
        bool mAppendAutomatically { get; set; }
        bool mBackupSourceFile { get; set; }
        bool mDuplicatesOverwrite { get; set; }
        bool mDuplicatesPrompt { get; set; }
        bool mDuplicatesSaveBoth { get; set; }
        bool mEnableProcessingLog { get; set; }
        bool mRemoveProcessedIndexFiles { get; set; }
        bool mSeparateOutput { get; set; }
        bool mSilentMode { get; set; }
        bool mSkipHeaderRow { get; set; }
        bool mSourceFilesCopy { get; set; }
        bool mSourceFilesLeave { get; set; }
        bool mForceXmlClosingTag { get; set; }
        bool mSourceFilesMove { get; set; }
        bool mSourceFilesToBase64 { get; set; }
    }
}
