Imports System.IO

''' <summary>
''' Job files, the fields list, folders and the processing log of the main form.
''' </summary>
Module SimpleExportModule

#Region "Variables"

    'Field Names and Types of the last job read
    Friend namesFromJobFile As String = String.Empty
    Friend typesFromJobFile As String = String.Empty

    'Field Names and Types handed to frmFields
    Friend strDynamicFNAMES() As String = {}
    Friend strDynamicFTYPES() As String = {}
    Friend boolDynamicFields As Boolean = False

    'Job File Path
    Friend strJobFilePath As String = String.Empty

    ' The order is frmFields' list of types, so an index here is an index there.
    Private ReadOnly arrFieldTypes() As String = {"TEXT", "NUMBER", "DATE", "IMAGEPATH", "PAGECOUNT", _
                                                  "BATCHID", "IMAGETAG", "DOCTYPE", "OCRFILE", "SKIP", "PVFOLDER", "VWFOLDER", "OUTPUTFILE"}

    Friend Enum SpecialFolders
        AppData
        CommonAppData
    End Enum

    Friend Enum DefaultFolders
        Log
        Output
        Input
        Config
    End Enum

#End Region

#Region " Folders "

    Friend Function GetSpecialFolder(ByVal folder As SpecialFolders) As String
        If folder = SpecialFolders.AppData Then
            Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        End If
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
    End Function

    ''' <summary>
    ''' CommonAppData\Simple Software\SimpleExport\ and the folder's name, for example ...\Log.
    ''' </summary>
    Friend Function GetDefaultFolder(ByVal folder As DefaultFolders) As String
        Return Path.Combine(GetSpecialFolder(SpecialFolders.CommonAppData), "Simple Software", "SimpleExport", folder.ToString)
    End Function

    ''' <summary>
    ''' Expands %NAME% environment variables, so %TEMP%\in\*.idx names the temp folder.
    ''' </summary>
    Friend Function ReplacePath(ByVal strPath As String) As String
        Return Environment.ExpandEnvironmentVariables(strPath)
    End Function

#End Region

#Region " Job Files "

    ''' <summary>
    ''' Loads a job into the form. Quiet is the re-read before a run: no message when there is no
    ''' job, and the boxes keep what the user typed; only TemplateType and the status bar change.
    ''' </summary>
    Friend Function JobFileRead(ByVal strPath As String, ByVal boolQuiet As Boolean) As Boolean
        Dim SEX As New Simple.Export.SimpleExport
        If Not SEX.JobFileRead(strPath) Then
            If Not boolQuiet Then MessageBox.Show("Failed Reading Job File: " & strPath & ControlChars.CrLf & SEX.ErrorMessage, frmSimpleExport.OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        With frmSimpleExport
            .TemplateType = SEX.TemplateType
            .statusType.Text = SEX.TemplateType
            .statusFile.Text = strPath
            If boolQuiet Then Return True

            ' A box is filled only when the job gives a value, so File > New keeps the XSLT it
            ' found beside the template.
            If SEX.IndexFile <> "" Then .txtIndexFile.Text = SEX.IndexFile
            If SEX.OutputFile <> "" Then .txtOutputFile.Text = SEX.OutputFile
            If SEX.ImageFolder <> "" Then .txtImageFolder.Text = SEX.ImageFolder
            If SEX.XsltFile <> "" Then .txtXsltFile.Text = SEX.XsltFile
            If SEX.Delimiter <> "" Then .cboDelimiter.Text = SEX.Delimiter

            'Menus
            .mAppendAutomatically.Checked = SEX.mAppendAutomatically
            .mBackupSourceFile.Checked = SEX.mBackupSourceFile
            .mDuplicatesOverwrite.Checked = SEX.mDuplicatesOverwrite
            .mDuplicatesPrompt.Checked = SEX.mDuplicatesPrompt
            .mDuplicatesSaveBoth.Checked = SEX.mDuplicatesSaveBoth
            .mEnableProcessingLog.Checked = SEX.mEnableProcessingLog
            .mRemoveProcessedIndexFiles.Checked = SEX.mRemoveProcessedIndexFiles
            .mSeparateOutput.Checked = SEX.mSeparateOutput
            .mSilentMode.Checked = SEX.mSilentMode
            .mSkipHeaderRow.Checked = SEX.mSkipHeaderRow
            .mSourceFilesCopy.Checked = SEX.mSourceFilesCopy
            .mSourceFilesLeave.Checked = SEX.mSourceFilesLeave
            .mSourceFilesMove.Checked = SEX.mSourceFilesMove
            .mSourceFilesToBase64.Checked = SEX.mSourceFilesToBase64
            .mForceXmlClosingTag.Checked = SEX.mForceXmlClosingTag
            .mDuplicates.Enabled = Not SEX.mSourceFilesLeave

            'Variables
            .DataGridView1.Rows.Clear()
            .DataGridView1.Columns.Clear()
            If SEX.TableVariables IsNot Nothing AndAlso SEX.TableVariables.Columns.Contains("Name") Then
                For Each dr As DataRow In SEX.TableVariables.Rows
                    .cmdVariableAdd_Click(Nothing, EventArgs.Empty)
                    Dim row As DataGridViewRow = .DataGridView1.Rows(.DataGridView1.Rows.Count - 1)
                    row.Cells("Name").Value = dr("Name").ToString
                    SetVariableValue(row, dr("Value").ToString)
                    row.Cells("Type").Value = dr("Type").ToString
                Next
                ' A new row's cell may be open in the editor (EditOnEnter): show it the value set underneath.
                .DataGridView1.RefreshEdit()
            End If
        End With

        'Field Names and Types
        namesFromJobFile = SEX.FieldNames
        typesFromJobFile = SEX.FieldTypes
        SetFieldNamesTypes(namesFromJobFile, typesFromJobFile)
        Return True
    End Function

    ''' <summary>
    ''' The value of a variable is an item of its row's combo cell beside "" and "EDIT".
    ''' </summary>
    Friend Sub SetVariableValue(ByVal row As DataGridViewRow, ByVal strValue As String)
        Dim cboCell As DataGridViewComboBoxCell = CType(row.Cells("Value"), DataGridViewComboBoxCell)
        If Not cboCell.Items.Contains(strValue) Then cboCell.Items.Add(strValue)
        cboCell.Value = strValue
    End Sub

    Friend Function JobFileSave(ByVal strPath As String, ByVal strType As String) As Boolean
        Dim SEX As New Simple.Export.SimpleExport
        frmSimpleExport.GetFormValues(SEX)
        If SEX.JobFileSave(strPath, strType) Then Return True
        MessageBox.Show("Failed Saving Job File: " & strPath & ControlChars.CrLf & SEX.ErrorMessage, frmSimpleExport.OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ''' <summary>
    ''' Writes the form as a template (.set) with its XSLT copied beside it, where File > New
    ''' looks for the file its xml-stylesheet line names.
    ''' </summary>
    Friend Function SaveAsTemplate(ByVal strPath As String) As Boolean
        Dim SEX As New Simple.Export.SimpleExport
        frmSimpleExport.GetFormValues(SEX)
        Try
            Dim strXslt As String = Path.Combine(Path.GetDirectoryName(strPath), Path.GetFileName(SEX.XsltFile))
            If Path.GetFullPath(SEX.XsltFile) <> Path.GetFullPath(strXslt) Then File.Copy(SEX.XsltFile, strXslt, True)
            SEX.XsltFile = strXslt
        Catch ex As Exception
            WriteProcessingLog("Failed Saving As Template: " & strPath, ex.Message)
            Return False
        End Try
        Return SEX.JobFileSave(strPath, frmSimpleExport.statusType.Text)
    End Function

#End Region

#Region " Fields "

    ''' <summary>
    ''' Fills the fields list from "A|B|C" and "TEXT|DATE|IMAGEPATH", a row each.
    ''' </summary>
    Friend Sub SetFieldNamesTypes(ByVal strNames As String, ByVal strTypes As String)
        ClearFieldsTypes()
        If String.IsNullOrEmpty(strNames) Then Exit Sub
        Dim arrNames() As String = strNames.Split("|"c)
        Dim arrTypes() As String = If(strTypes, "").Split("|"c)
        For idx As Integer = 0 To arrNames.Length - 1
            Dim item As New ListViewItem(arrNames(idx))
            item.SubItems.Add(If(idx < arrTypes.Length, arrTypes(idx), ""))
            frmSimpleExport.listFieldsTypes.Items.Add(item)
        Next
    End Sub

    Friend Sub ClearFieldsTypes()
        frmSimpleExport.listFieldsTypes.Items.Clear()
    End Sub

    ''' <summary>
    ''' 0 joins the names and 1 the types of the fields list with "|".
    ''' </summary>
    Friend Function GetFieldNamesOrTypes(ByVal intColumn As Integer) As String
        Dim lstValues As New List(Of String)
        For Each item As ListViewItem In frmSimpleExport.listFieldsTypes.Items
            lstValues.Add(item.SubItems(intColumn).Text)
        Next
        Return String.Join("|", lstValues)
    End Function

    ''' <summary>
    ''' Suggests frmFields' type index for a sample value: a type's own name gets that type, a
    ''' path with a leading backslash and an extension IMAGEPATH, then DATE, NUMBER, else TEXT.
    ''' </summary>
    Friend Function AutoIndex(ByVal strValue As String, ByVal intColumn As Integer) As Short
        Dim strTrimmed As String = strValue.Trim
        Dim idx As Integer = Array.IndexOf(arrFieldTypes, strTrimmed.ToUpper)
        If idx >= 0 Then Return CShort(idx)
        If strTrimmed.StartsWith("\") AndAlso Path.HasExtension(strTrimmed) Then Return 3
        If IsDate(strTrimmed) Then Return 2
        If IsNumeric(strTrimmed) Then Return 1
        Return 0
    End Function

    Friend Function RemoveDblQuotes(ByVal strValue As String) As String
        Return strValue.Replace(Chr(34), "")
    End Function

    Friend Function ExtractNumbers(ByVal strValue As String) As String
        Return New String(strValue.Where(Function(c) Char.IsDigit(c)).ToArray)
    End Function

#End Region

#Region " Form "

    ''' <summary>
    ''' Puts the Options menu back to the designer's defaults.
    ''' </summary>
    Friend Sub SettingsLoadDefault()
        With frmSimpleExport
            .mAppendAutomatically.Checked = False
            .mBackupSourceFile.Checked = True
            .mRemoveProcessedIndexFiles.Checked = False
            .mSourceFilesCopy.Checked = True
            .mSourceFilesMove.Checked = False
            .mSourceFilesLeave.Checked = False
            .mSourceFilesToBase64.Checked = False
            .mDuplicates.Enabled = True
            .mDuplicatesOverwrite.Checked = True
            .mDuplicatesSaveBoth.Checked = False
            .mDuplicatesPrompt.Checked = False
            .mSkipHeaderRow.Checked = False
            .mSeparateOutput.Checked = False
            .mForceXmlClosingTag.Checked = False
            .mSilentMode.Checked = False
            .mEnableProcessingLog.Checked = False
        End With
    End Sub

    ''' <summary>
    ''' Empties the boxes, the fields list, the variables grid and the status bar.
    ''' </summary>
    Friend Sub FieldsClear()
        With frmSimpleExport
            .txtIndexFile.Text = String.Empty
            .txtOutputFile.Text = String.Empty
            .txtImageFolder.Text = String.Empty
            .txtXsltFile.Text = String.Empty
            ClearFieldsTypes()
            .DataGridView1.Rows.Clear()
            .DataGridView1.Columns.Clear()
            .TemplateType = String.Empty
            .statusFile.Text = String.Empty
            .statusType.Text = String.Empty
        End With
    End Sub

    ''' <summary>
    ''' Opens a file or web address with the program the system gives it.
    ''' </summary>
    Friend Sub OpenDocument(ByVal strDocument As String)
        Try
            Process.Start(strDocument)
        Catch ex As Exception
            MessageBox.Show("Can Not Open " & strDocument & ControlChars.CrLf & ex.Message, frmSimpleExport.OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' "Windows 7" or "Windows 2008" where the administrator hint applies, else the system's
    ''' name.
    ''' </summary>
    Friend Function GetOSVersion() As String
        Dim strOS As String = My.Computer.Info.OSFullName
        If strOS.Contains("Windows 7") Then Return "Windows 7"
        If strOS.Contains("2008") Then Return "Windows 2008"
        Return strOS
    End Function

#End Region

#Region " Log "

    ''' <summary>
    ''' Appends a timestamped line to SimpleExport.log in the Log folder while the processing log
    ''' is enabled.
    ''' </summary>
    Friend Sub WriteProcessingLog(ByVal strMessage As String, ByVal strError As String)
        If Not frmSimpleExport.mEnableProcessingLog.Checked Then Exit Sub
        AppendLog(strMessage, strError)
    End Sub

    Private Sub AppendLog(ByVal strMessage As String, ByVal strError As String)
        Try
            Directory.CreateDirectory(GetDefaultFolder(DefaultFolders.Log))
            File.AppendAllText(Path.Combine(GetDefaultFolder(DefaultFolders.Log), "SimpleExport.log"), _
                               Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & strMessage & If(strError <> "", " " & strError, "") & Environment.NewLine)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Logs why the service can't go on and ends the program.
    ''' </summary>
    Friend Sub ExitServiceWithError(ByVal strMessage As String)
        AppendLog(strMessage, "")
        Environment.Exit(1)
    End Sub

#End Region

End Module
