' Provides the desktop form that configures and runs export jobs and also serves as the entry
' point for service, silent and command-line runs. Load reads the OEM name and command-line
' switches, picks the job file and sets the service menu state. Shown then reads the job into the
' form and runs it, once per matching file when the index path has a wildcard. Each run builds a
' fresh Simple.Export.SimpleExport instance, fills it from the controls through GetFormValues and
' calls RunJob. The same instance-per-run pattern is used by the Run button, the
' automatic-processing timer and startup.
Imports System.IO
Imports Simple.FileFunctions.Folders
Imports System.Xml
Imports System.Reflection
Imports System.ServiceProcess
Imports OEMRegister.SimpleRegister
Imports Simple
Imports Simple.Export

''' <summary>
''' Form-level fields carry state from Load to Shown and to the handlers. Menu check states are
''' copied onto each export object in GetFormValues, so the menus are the live job settings.
''' </summary>
Public Class frmSimpleExport

#Region "Variables"

    'OEM Licensee
    Friend OEM As String = String.Empty

    'Exit From Service
    Friend boolServiceExit As Boolean

    'Exit From Silent Mode
    Friend boolSilentModeExit As Boolean

    'GUID 
    Friend GUID As String = String.Empty

    Friend ProcessingLogEnabled As Boolean = False

    'Job Status
    Friend SkipHeaderRow As Boolean = False

    'Job Status
    Friend SaveNewJob As Boolean = False

    'Job File Path
    Friend JobFile As String = String.Empty

    'Job Status
    Friend ConvertToBase64 As Boolean = False

    'Is Running As Service
    Friend RunningAsService As Boolean = False

    'Is Running Manually
    Friend RunningManually As Boolean = False

    'Get Service Process ID
    Friend IntServiceProcID As Integer = 0

    'Job Status
    Friend JobIsRunning As Boolean = False

    'Command Line Arguments
    Friend myArguments As System.Collections.ObjectModel.ReadOnlyCollection(Of String)

    ''' <summary>
    ''' mInstallService and the remove handler join this value directly to the service executable
    ''' name, so it must end in a path separator.
    ''' </summary>
    Friend PathInstall As String = Simple.FileFunctions.Folders.App()
    ''' <summary>
    ''' Set from the "f" and "a" switches. Shown writes these over the job's index file and image
    ''' folder.
    ''' </summary>
    Friend ArgIndexFile As String = String.Empty
    Friend ArgImageFolder As String = String.Empty
    Friend TemplateType As String = String.Empty

    Friend boolSaveAsTemplate As Boolean = False
    Friend boolSeparateOutput As Boolean = False

#End Region

#Region " Form Initialize/Load/Close "

    ''' <summary>
    ''' Stores the window size. Any failure is swallowed so that closing is never blocked.
    ''' </summary>
    Private Sub frmSimpleExport_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            My.Settings.MainHeight = Me.Height
            My.Settings.MainWidth = Me.Width
        Catch
        End Try
    End Sub

    Private Sub frmSimpleExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles MyBase.Load

        Try
            ' The saved size is restored. If reading the settings throws, a fixed 540 by 600 size
            ' is used instead.
            Try
                Me.Width = My.Settings.MainWidth
                Me.Height = My.Settings.MainHeight
            Catch
                Me.Width = 540
                Me.Height = 600
            End Try

            Dim strProgramPath As String = My.Application.Info.DirectoryPath
            OEM = "SimpleExport"
            ' The registry value is read once to test for empty and once more to take it, so an
            ' empty or missing value keeps the default name.
            If Not String.IsNullOrEmpty(CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\JalnoNix\Registration", "OEMExportName", String.Empty))) Then OEM = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\JalnoNix\Registration", "OEMExportName", OEM).ToString

            ' An icon named after OEM next to the executable wins. Otherwise logo.ico is used if
            ' present, and if neither exists the form keeps its designer icon.
            If IO.File.Exists(Path.Combine(strProgramPath, OEM & ".ico")) Then
                Me.Icon = New Icon(Path.Combine(strProgramPath, OEM & ".ico"))
            ElseIf IO.File.Exists(Path.Combine(strProgramPath, "logo.ico")) Then
                Me.Icon = New Icon(Path.Combine(strProgramPath, "logo.ico"))
            End If

            GUID = System.Guid.NewGuid.ToString
            boolSilentModeExit = True
            myArguments = My.Application.CommandLineArgs

            ' Registration is checked before any argument is parsed. A failure shows its message
            ' and asks the application to exit.
            Try
                ShowRegister(False)
            Catch ex As Exception
                MessageBox.Show(ex.Message, OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Application.Exit()
            End Try

            If myArguments.Count > 0 Then

                'Read Arguments
                For idx As Integer = 0 To myArguments.Count - 1

                    ' "free" and "/free" switch on freeware mode, which blocks the service,
                    ' automatic processing and runs started from Shown.
                    If myArguments(idx).ToLower = "free" Or myArguments(idx).ToLower = "/free" Then
                        IsFreeware = True
                    End If

                    ' The second character picks the switch and the text from index 3 onward is
                    ' its value. For example, "/c:D:\jobs\a.sej" gives "c" and "D:\jobs\a.sej".
                    ' "/free" also gives "f", so the "f" case excludes it.
                    Select Case myArguments(idx).Substring(1, 1)
                        Case "c"
                            JobFile = myArguments(idx).Substring(3).Trim
                        Case "f"
                            ' Without this test "/free" would be read as an index file path of
                            ' "ee".
                            If myArguments(idx).ToLower <> "free" AndAlso myArguments(idx).ToLower <> "/free" Then ArgIndexFile = myArguments(idx).Substring(3).Trim
                        Case "m"
                            RunningManually = True
                        Case "a"
                            ArgImageFolder = myArguments(idx).Substring(3).Trim
                    End Select

                    'Service
                    If myArguments(idx).ToLower = "service" Or myArguments(idx).ToLower = "/service" Then
                        ' Service
                        If IsFreeware Then
                            Application.Exit()
                        End If
                        ' In service mode the process id is kept and JobFile always comes from the
                        ' service's registry key. A missing value calls ExitServiceWithError. Load
                        ' then returns at once, so the menu and title setup below never runs for a
                        ' service.
                        IntServiceProcID = Process.GetCurrentProcess.Id
                        If (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\SimpleExportService", "JobFile", Nothing)) IsNot Nothing Then
                            JobFile = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\SimpleExportService", "JobFile", Nothing).ToString()
                        Else
                            ExitServiceWithError("JobFile is Missing. Please Reinstall SimpleExport Service")
                        End If
                        RunningAsService = True
                        boolServiceExit = True
                        Exit Sub
                    End If
                Next

            End If

            ' A single bare argument ending in ".sej" that exists is taken as the job, which
            ' covers opening a job file directly. For example, "D:\jobs\daily.sej" has ":" as its
            ' second character, so the Select above ignores it and this test picks it up.
            If myArguments.Count = 1 Then
                If JobFile = "" Then
                    If Path.GetExtension(myArguments(0).ToLower) = ".sej" Then
                        If File.Exists(myArguments(0).ToLower) Then
                            JobFile = myArguments(0)
                        End If
                    End If
                End If
            End If

            ' A JobFile value under the service key means the service is installed. Install is
            ' then disabled and removal is enabled.
            If (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\SimpleExportService", "JobFile", Nothing)) IsNot Nothing Then
                Me.mInstallService.Enabled = False
                mServiceControl.Enabled = True
                Me.mServiceControlRemoveService.Enabled = True

                ' A running process with the service's name decides which of start, stop and
                ' restart can be used.
                If Process.GetProcessesByName("SimpleExportService").Length > 0 Then
                    Me.mServiceControl.Enabled = True
                    Me.mServiceControlStart.Enabled = False
                    Me.mServiceControlStop.Enabled = True
                    Me.mServiceControlRestart.Enabled = True
                    Me.mServiceControlRemoveService.Enabled = True
                Else
                    Me.mServiceControl.Enabled = True
                    Me.mServiceControlStart.Enabled = True
                    Me.mServiceControlStop.Enabled = False
                    Me.mServiceControlRestart.Enabled = False
                    Me.mServiceControlRemoveService.Enabled = True
                End If

            Else
                Me.mInstallService.Enabled = True
                Me.mServiceControlRemoveService.Enabled = False
                Me.mServiceControl.Enabled = False
            End If

            ' The title shows the freeware suffix. mAutoStart and mAutoStop later rewrite it
            ' without the suffix.
            If IsFreeware Then
                Me.Text = OEM & " - Freeware"
            Else
                Me.Text = OEM
            End If

        Catch exFrmLoad As Exception
            ' Any other startup failure shows its message and asks the application to exit.
            MessageBox.Show(exFrmLoad.Message, OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        End Try
    End Sub

    Private Sub frmSimpleExport_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Nothing runs at startup unless a job file was named by a switch, the lone argument or
        ' the service registry.
        If JobFile <> "" Then

            If IO.File.Exists(JobFile) Then
                ' The job is first loaded into the form controls, then the field list is built
                ' from the names and types the read left behind.
                JobFileRead(JobFile, False)
                SetFieldNamesTypes(namesFromJobFile, typesFromJobFile)
            End If

            ' A separate export object reads the job file itself. Only the non-wildcard path runs
            ' this object, and it does not get the form values unless a switch override is applied
            ' just below.
            Dim SEX As New Simple.Export.SimpleExport
            SEX.JobFileRead(JobFile)
            If ArgIndexFile <> "" Then
                txtIndexFile.Text = ArgIndexFile
                SEX.IndexFile = ArgIndexFile
            End If
            If ArgImageFolder <> "" Then
                txtImageFolder.Text = ArgImageFolder
                SEX.ImageFolder = ArgImageFolder
            End If

            ' In freeware mode the form stays filled in but no job is run.
            If IsFreeware Then Exit Sub

            If InStrRev(txtIndexFile.Text, "*") > 0 Then

                ' Any "*" in the index path starts a batch. ReplacePath is applied, then the path
                ' is split into folder and pattern. For example, "C:\in\*.idx" gives folder
                ' "C:\in" and pattern "*.idx".
                Dim arrFiles As Array = Directory.GetFiles(Path.GetDirectoryName(ReplacePath(txtIndexFile.Text.Trim)), Path.GetFileName(ReplacePath(txtIndexFile.Text.Trim)))
                Dim intNumFiles As Integer = 0
                If arrFiles.Length <> 0 Then
                    For Each strFile As String In arrFiles
                        intNumFiles += 1
                        txtIndexFile.Text = strFile

                        ' Each matched file gets a new instance built from the form. IndexFile is
                        ' then set to that file so the wildcard text is not passed on.
                        SEX = New Simple.Export.SimpleExport
                        GetFormValues(SEX)
                        SEX.IndexFile = strFile

                        If Not RunningManually Then
                            If RunningAsService Then
                                ' With three matches the flag is False for files 1 and 2 and True
                                ' only when intNumFiles reaches 3.
                                boolServiceExit = False
                                If intNumFiles = arrFiles.Length Then
                                    boolServiceExit = True
                                End If
                                SEX.RunJob()
                            Else
                                SEX.RunJob()
                            End If
                        End If
                    Next
                Else
                    ' If the pattern matches no file, the form closes without running anything.
                    Me.Close()
                End If
            Else
                ' A plain index path runs the object that read the job file, unless the manual
                ' switch was given.
                If Not RunningManually Then SEX.RunJob()
            End If

        End If

        ' Silent mode closes the form after the startup run or runs finish.
        If mSilentMode.Checked Then Me.Close()

    End Sub

#End Region

#Region " Timer "

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A tick is skipped while a job is running. Otherwise each tick uses a new instance
        ' filled from the form.
        If JobIsRunning Then Exit Sub
        ' A fresh instance is filled from the form on every tick, so menu or text changes made
        ' between ticks take effect on the next run.
        Dim SEx As New Simple.Export.SimpleExport
        GetFormValues(SEx)
        SEx.RunJob()
    End Sub

#End Region

#Region " GridView1 "

    Private Sub Edit(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        ' Two paths lead here. One is a dirty-state change whose pending combo value is "EDIT".
        ' The other is the context-menu item, whose ToString gives its text "Edit".
        If DataGridView1.CurrentCell.EditedFormattedValue = "EDIT" Or sender.ToString = "Edit" Then

            'Variables
            Dim strName As String = DataGridView1.CurrentRow.Cells.Item("Name").Value
            Dim strValue As String = String.Empty

            ' From the menu the committed FormattedValue is used. From the grid the change is not
            ' committed yet, so the pending EditedFormattedValue is read instead.
            If sender.ToString = "Edit" Then
                strValue = DataGridView1.CurrentRow.Cells.Item("Value").FormattedValue
            Else
                strValue = DataGridView1.CurrentRow.Cells.Item("Value").EditedFormattedValue
            End If
            Dim strType As String = DataGridView1.CurrentRow.Cells.Item("Type").FormattedValue

            'Create Map
            Dim dt As New Data.DataTable

            'Add Columns
            With dt
                ' A one-row table carries the current row's Name, Value and Type to the edit
                ' dialog.
                .Columns.Add("Name")
                .Columns.Add("Value")
                .Columns.Add("Type")

                'Add Rows
                .Rows.Add()

                'Write Values
                .Rows(0).Item("Name") = strName
                .Rows(0).Item("Value") = strValue
                .Rows(0).Item("Type") = strType

            End With

            ' The table is added to the dialog's DataSet1 on its default instance, and the dialog
            ' reads it from there.
            frmEditValue.DataSet1.Tables.Add(dt)

            ' If the dialog is already open, this call closes it rather than opening a second one.
            ' Otherwise it is shown modally and the cell is redrawn after it returns.
            If frmEditValue.Visible Then
                frmEditValue.Close()
            Else
                frmEditValue.ShowDialog()

                DataGridView1.RefreshEdit()
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If sender.ToString = "System.Windows.Forms.DataGridView" Then
            ' Only a right-button press replaces the menu. Any other button leaves the current
            ' menu as it is.
            If e.Button = Windows.Forms.MouseButtons.Right Then

                ' A new one-item menu is built on each right-click and replaces the grid's
                ' ContextMenuStrip, which is disposed, and its only item is wired to Edit.
                If DataGridView1.ContextMenuStrip IsNot Nothing Then DataGridView1.ContextMenuStrip.Dispose()
                Dim cmsEdit As New ContextMenuStrip
                With cmsEdit
                    .Items.Add(New ToolStripMenuItem("Edit"))
                End With
                ' The new strip becomes the grid's menu, so it appears for the right-click that
                ' built it.
                cmsEdit.DropShadowEnabled = True
                DataGridView1.ContextMenuStrip = cmsEdit

                'Add a Handler Function to When the Item is Clicked
                AddHandler cmsEdit.Items.Item(0).Click, AddressOf Edit
            Else
                Exit Sub
            End If
        End If
    End Sub

#End Region

#Region " Menus "

    Private Sub mAutoStart_Click(sender As Object, e As System.EventArgs) Handles mAutoStart.Click

        ' Freeware mode blocks automatic processing.
        If IsFreeware Then
            ShowFreewareMessage()
            Exit Sub
        End If

        ' Checks run in order: output, image folder, index file on disk, XSLT file on disk. Only
        ' the first failure is reported. For example, an empty output box hides a missing XSLT
        ' file.
        If Not txtOutputFile.Text.Trim = "" Then
            If Not txtImageFolder.Text.Trim = "" Then
                If Not IO.File.Exists(txtIndexFile.Text.Trim) Then
                    MessageBox.Show("Please Select Index File", OEM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    If Not IO.File.Exists(txtXsltFile.Text) Then
                        MessageBox.Show("Please Select XSLT File", OEM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' The timer fires every 60000 ms, which is once a minute. Each tick starts
                        ' a full run built from the current form values.
                        Timer1.Enabled = True
                        Timer1.Interval = 60000
                        Me.Text = OEM & " - Automatic Processing"
                    End If
                End If
            Else
                MessageBox.Show("Please Select Image Folder", OEM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            MessageBox.Show("Please Select Output Folder", OEM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub mAutoStop_Click(sender As Object, e As System.EventArgs) Handles mAutoStop.Click
        If IsFreeware Then
            ShowFreewareMessage()
            Exit Sub
        End If
        ' Stopping only disables the timer. A run already in progress is not interrupted.
        Timer1.Enabled = False
        Me.Text = OEM
    End Sub

    Private Sub mDuplicatesOverwrite_Click(sender As Object, e As System.EventArgs) Handles mDuplicatesOverwrite.Click
        ' Overwrite, save-both and prompt act as one choice. Clicking the item that is already
        ' checked changes nothing, so one item always stays checked.
        If Not mDuplicatesOverwrite.Checked Then
            mDuplicatesOverwrite.Checked = True
            mDuplicatesSaveBoth.Checked = False
            mDuplicatesPrompt.Checked = False
        End If
    End Sub

    Private Sub mDuplicatesSaveBoth_Click(sender As Object, e As System.EventArgs) Handles mDuplicatesSaveBoth.Click
        If Not mDuplicatesSaveBoth.Checked Then
            mDuplicatesOverwrite.Checked = False
            mDuplicatesSaveBoth.Checked = True
            mDuplicatesPrompt.Checked = False
        End If
    End Sub

    Private Sub mDuplicatesPrompt_Click(sender As Object, e As System.EventArgs) Handles mDuplicatesPrompt.Click
        If Not mDuplicatesPrompt.Checked Then
            mDuplicatesOverwrite.Checked = False
            mDuplicatesSaveBoth.Checked = False
            mDuplicatesPrompt.Checked = True
        End If
    End Sub

    Private Sub mSourceFilesCopy_Click(sender As Object, e As System.EventArgs) Handles mSourceFilesCopy.Click
        ' Copy, move, leave and Base64 are exclusive. Copy and move also clear Separate Output and
        ' enable the duplicates menu.
        If Not mSourceFilesCopy.Checked Then
            mSourceFilesCopy.Checked = True
            mSourceFilesMove.Checked = False
            mSourceFilesLeave.Checked = False
            mSourceFilesToBase64.Checked = False
            mSeparateOutput.Checked = False
            mDuplicates.Enabled = True
        End If
    End Sub

    Private Sub mSourceFilesMove_Click(sender As Object, e As System.EventArgs) Handles mSourceFilesMove.Click
        If Not mSourceFilesMove.Checked Then
            mSourceFilesCopy.Checked = False
            mSourceFilesMove.Checked = True
            mSourceFilesLeave.Checked = False
            mSourceFilesToBase64.Checked = False
            mSeparateOutput.Checked = False
            mDuplicates.Enabled = True
        End If
    End Sub

    Private Sub mSourceFilesLeave_Click(sender As Object, e As System.EventArgs) Handles mSourceFilesLeave.Click
        ' When leave is already checked, only the duplicates menu is disabled. Otherwise leave
        ' becomes the only source option and Separate Output is cleared. Both paths end with
        ' duplicates disabled.
        If mSourceFilesLeave.Checked Then
            mDuplicates.Enabled = False
        Else
            mSourceFilesCopy.Checked = False
            mSourceFilesMove.Checked = False
            mSourceFilesToBase64.Checked = False
            mSourceFilesLeave.Checked = True
            mSeparateOutput.Checked = False
            mDuplicates.Enabled = False
        End If
    End Sub

    Private Sub mSourceFilesToBase64_Click(sender As Object, e As System.EventArgs) Handles mSourceFilesToBase64.Click
        ' Base64 forces Separate Output on and Append Automatically off. Setting Checked in code
        ' raises no Click, so mSeparateOutput_Click's rule that turns Base64 back to Copy does not
        ' run here.
        If Not mSourceFilesToBase64.Checked Then
            mSourceFilesCopy.Checked = False
            mSourceFilesMove.Checked = False
            mSourceFilesLeave.Checked = False
            mSourceFilesToBase64.Checked = True
            mSeparateOutput.Checked = True
            mAppendAutomatically.Checked = False
            mDuplicates.Enabled = True
        End If
    End Sub

    Private Sub mSaveJob_Click(sender As System.Object, e As System.EventArgs) Handles mSaveJob.Click
        ' A new job, or a JobFile that no longer exists, needs a path from the dialog. Otherwise
        ' the job is saved in place with the current type shown in the status bar.
        If SaveNewJob = True Or Not File.Exists(JobFile) Then
            Using SaveFileDialog1 As New SaveFileDialog()
                With SaveFileDialog1
                    .InitialDirectory = "c:\"
                    .Filter = OEM & " Job Files (*.sej)|*.sej|All Files (*.*)|*.*"
                    .Title = "Save " & OEM & " Job File"
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        JobFile = .FileName.Trim
                        SaveNewJob = False
                        statusFile.Text = JobFile
                        ' The status bar is updated before the save, so it shows the new path even
                        ' if JobFileSave returns False.
                        If JobFileSave(JobFile, statusType.Text) = False Then Exit Sub
                    End If
                End With
            End Using
        Else
            If JobFileSave(JobFile, statusType.Text) = False Then Exit Sub
        End If
    End Sub

    Private Sub mSaveJobAs_Click(sender As System.Object, e As System.EventArgs) Handles mSaveJobAs.Click
        ' Save As is refused until the XSLT box names a file that exists.
        If txtXsltFile.Text.Trim = "" Or Not File.Exists(txtXsltFile.Text.Trim) Then
            MessageBox.Show("Please Select XSLT Template File.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Using SaveFileDialog1 As New SaveFileDialog()
            With SaveFileDialog1
                .InitialDirectory = "c:\"
                .Filter = OEM & " Job Files (*.sej)|*.sej|All Files (*.*)|*.*"
                .Title = "Save " & OEM & " Job File"
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    JobFile = .FileName.Trim
                    SaveNewJob = False
                    statusFile.Text = JobFile
                    If JobFileSave(JobFile, statusType.Text) = False Then Exit Sub
                End If
            End With
        End Using
    End Sub

    Private Sub mAbout_Click(sender As System.Object, e As System.EventArgs) Handles mAbout.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub mJalnoNix_Click(sender As System.Object, e As System.EventArgs) Handles mJalnoNix.Click
        OpenDocument("http://www.vendor.example")
    End Sub

    Private Sub mExit_Click(sender As Object, e As System.EventArgs) Handles mExit.Click
        Me.Close()
    End Sub

    Private Sub mNew_Click(sender As System.Object, e As System.EventArgs) Handles mNew.Click

        Dim strJobFilePath As String = String.Empty


        Using openFileDialog1 As New OpenFileDialog()
            With openFileDialog1
                .InitialDirectory = System.IO.Path.Combine(SimpleExportModule.GetSpecialFolder(SimpleExportModule.SpecialFolders.CommonAppData), "Simple Software\SimpleExport\Templates")
                .Filter = OEM & " Template Files (*.set)|*.set|All Files (*.*)|*.*"
                .FilterIndex = 1
                .FileName = ""
                .Title = "Select " & OEM & " Template File"
                ' The dialog result is not tested. A cancel leaves FileName empty, so the
                ' File.Exists checks below skip both the scan and the read.
                .ShowDialog()
                strJobFilePath = .FileName
                If IO.File.Exists(strJobFilePath) Then

                    'Create a StreamReader Instance
                    Const strSearch As String = ".xslt"
                    ' The template is scanned line by line. Every line that contains ".xslt" is
                    ' treated as the stylesheet reference, and the last match wins.
                    Dim m_objReadText As New StreamReader(strJobFilePath)

                    Dim m_strLine As String = String.Empty
                    Do While m_objReadText.Peek <> -1

                        'Read Line
                        m_strLine = m_objReadText.ReadLine()

                        'Find Supplied Criteria
                        If InStr(m_strLine, strSearch) > 0 Then

                            ' InStr is 1-based and Substring is 0-based, so the cut starts just
                            ' after "h". For example, `href="a.xslt"?>` becomes `ref="a.xslt"?>`,
                            ' then Substring(5) gives `a.xslt"?>`, and removing `"?>` leaves
                            ' `a.xslt`.
                            Dim intHrefPos As Integer = InStr(m_strLine, "href=")
                            Dim strHref As String = m_strLine.Substring(intHrefPos)
                            Dim strRelativePath As String = strHref.Substring(5)
                            Dim strXsltName As String = Replace(strRelativePath, """?>", "")
                            ' The stylesheet name is resolved against the template's own folder.
                            ' The XSLT box is filled only if that file exists.
                            If File.Exists(Path.GetDirectoryName(strJobFilePath) & "\" & strXsltName) Then
                                Me.txtXsltFile.Text = Path.GetDirectoryName(strJobFilePath) & "\" & strXsltName

                            End If
                        End If
                    Loop

                    m_objReadText.Close()

                End If

            End With

        End Using
        ' The template is read as a job only after the XSLT path has been set.
        If File.Exists(strJobFilePath) Then JobFileRead(strJobFilePath, False)

    End Sub

    Private Sub mOpenJob_Click(sender As Object, e As System.EventArgs) Handles mOpenJob.Click

        Dim strSelectedJob As String = String.Empty

        ' Defaults and fields are reset before the dialog opens, so a cancel still leaves the form
        ' cleared.
        SettingsLoadDefault()
        FieldsClear()

        Using openFileDialog1 As New OpenFileDialog()
            With openFileDialog1
                .InitialDirectory = GetDefaultFolder(DefaultFolders.Config)
                .Filter = OEM & " Job File (*.sej)|*.sej|All Files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Select " & OEM & " Job File"
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    JobFile = .FileName
                    strJobFilePath = JobFile
                    WriteProcessingLog("Job File Selected: " & JobFile, "")
                    ' After an open, JobFile points at the chosen file. The later Save and Install
                    ' actions write to that file and register it.
                    JobFileRead(JobFile, False)
                    SetFieldNamesTypes(namesFromJobFile, typesFromJobFile)
                End If
            End With
        End Using

    End Sub

    Private Sub mInstallService_Click(sender As Object, e As System.EventArgs) Handles mInstallService.Click


        ' Freeware mode cannot install the service.
        If IsFreeware Then
            ShowFreewareMessage()
            Exit Sub
        End If

        ' The service is registered with the job file already open in the form, so a job must be
        ' opened or saved first.
        If JobFile.Trim <> "" Then
            Try
                Me.Cursor = Cursors.WaitCursor
                If File.Exists(Me.PathInstall & "SimpleExportService.exe") Then
                    If File.Exists(Me.PathInstall & "SimpleExportService.exe") Then
                        ' installutil is found from the parent of the system directory and started
                        ' hidden with Shell. Shell does not wait for it, so the registry values
                        ' and menus are written straight away, whether or not the install
                        ' succeeds.
                        Shell(Path.GetDirectoryName(System.Environment.SystemDirectory) & "\Microsoft.NET\Framework\v4.0.30319\installutil.exe" & " " & """" & Me.PathInstall & "SimpleExportService.exe" & """", AppWinStyle.Hide)
                        ' The service reads JobFile, PathInstall and Timer from its own service
                        ' key. Load also uses the JobFile value to tell that the service is
                        ' installed.
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\SimpleExportService", "JobFile", Me.JobFile.Trim)
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\SimpleExportService", "PathInstall", Me.PathInstall)
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\SimpleExportService", "Timer", "5")
                        Me.mInstallService.Enabled = False
                        mServiceControl.Enabled = True
                        Me.mServiceControlStart.Enabled = True
                        Me.mServiceControlStop.Enabled = False
                        Me.mServiceControlRestart.Enabled = False
                        Me.mServiceControlRemoveService.Enabled = True
                    Else
                        MessageBox.Show("Could Not Find File: " & Me.PathInstall & "SimpleExportService.exe", OEM & " Service", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Else
                    MessageBox.Show("Could Not Find File: " & Me.PathInstall & "SimpleExportService.exe", OEM & " Service", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Catch ex As Exception
                WriteProcessingLog("Failed to Install " & OEM & " Service", ex.Message)
                MessageBox.Show("Failed to Install " & OEM & " Service" & ControlChars.CrLf & ex.Message, OEM & " Service", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' On two named OS versions a failed install adds a hint to run as administrator.
                Dim strOS As String = GetOSVersion()
                If strOS = "Windows 7" Then
                    MessageBox.Show("You Are Running " & Chr(34) & My.Computer.Info.OSFullName.Trim & Chr(34) & ". Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf strOS = "Windows 2008" Then
                    MessageBox.Show("You Are Running " & Chr(34) & My.Computer.Info.OSFullName.Trim & Chr(34) & ". Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                Exit Sub
            Finally
                Me.Cursor = Cursors.Default
            End Try
        Else
            MessageBox.Show("Please Open Job File First", OEM & " Service", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub mServiceControlRemoveService_Click(sender As System.Object, e As System.EventArgs) Handles mServiceControlRemoveService.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If File.Exists(Me.PathInstall & "SimpleExportService.exe") Then
                ' Shell returns the process id of the uninstall run, and the loop below uses it to
                ' wait.
                Dim intProcessID As Integer = Shell(Path.GetDirectoryName(System.Environment.SystemDirectory) & "\Microsoft.NET\Framework\v4.0.30319\installutil.exe" & " /u " & """" & Me.PathInstall & "SimpleExportService.exe" & """", AppWinStyle.Hide)
                Dim boolRunningProcess As Boolean = True
                ' Each pass scans the process list and pumps messages. If the id is found the flag
                ' becomes False and is flipped back to True, so the loop continues. If it is not
                ' found the flag stays True and is flipped to False, so the loop ends once the
                ' uninstaller has exited.
                Do While boolRunningProcess
                    For Each processItem As Process In Process.GetProcesses()
                        If intProcessID = processItem.Id Then
                            boolRunningProcess = False
                        End If
                    Next
                    Application.DoEvents()
                    If boolRunningProcess = False Then
                        boolRunningProcess = True
                    Else
                        boolRunningProcess = False
                    End If
                Loop

                ' A JobFile value that is still in the registry is taken to mean the removal did
                ' not take effect, so only the administrator hint is shown.
                If (My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\SimpleExportService", "JobFile", Nothing)) IsNot Nothing Then
                    Dim strOS As String = GetOSVersion()
                    If strOS = "Windows 7" Then
                        MessageBox.Show("You Are Running " & Chr(34) & My.Computer.Info.OSFullName.Trim & Chr(34) & ". Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ElseIf strOS = "Windows 2008" Then
                        MessageBox.Show("You Are Running " & Chr(34) & My.Computer.Info.OSFullName.Trim & Chr(34) & ". Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Exit Sub
                Else
                    ' After a removal, install becomes available again and the service submenu is
                    ' disabled.
                    Me.mInstallService.Enabled = True
                    Me.mServiceControl.Enabled = False
                    Exit Sub
                End If

            Else
                MessageBox.Show("Could Not Find File: " & Me.PathInstall & "SimpleExportService.exe", OEM & " Service", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As Exception
            WriteProcessingLog("Failed to Remove Service " & OEM & " Service", ex.Message)
            MessageBox.Show("Failed to Remove Service " & OEM & " Service" & ControlChars.CrLf & ex.Message, OEM & " Service", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim strOS As String = GetOSVersion()
            If strOS = "Windows 7" Then
                MessageBox.Show("You Are Running " & Chr(34) & My.Computer.Info.OSFullName.Trim & Chr(34) & ". Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf strOS = "Windows 2008" Then
                MessageBox.Show("You Are Running " & Chr(34) & My.Computer.Info.OSFullName.Trim & Chr(34) & ". Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub mActivate_Click(sender As System.Object, e As System.EventArgs) Handles mActivate.Click
        ShowRegister(True)
    End Sub

    Private Sub mServiceControlStart_Click(sender As System.Object, e As System.EventArgs) Handles mServiceControlStart.Click
        If IsFreeware Then
            ShowFreewareMessage()
            Exit Sub
        End If

        ' A controller is made for the service by name and disposed in Finally on every path.
        Dim service As New ServiceProcess.ServiceController("SimpleExportService")
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim serviceTimeOutMilliSec As Integer = 20000
            Dim ts As TimeSpan = TimeSpan.FromMilliseconds(serviceTimeOutMilliSec)
            service.Start()
            ' The wait throws after 20000 ms without reaching Running. The Catch then reports the
            ' failure and the menus stay unchanged.
            service.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, ts)

            mServiceControlStop.Enabled = True
            mServiceControlStart.Enabled = False
            mServiceControlRestart.Enabled = True

            My.Application.DoEvents()
        Catch ex As Exception
            MessageBox.Show("Failed Starting " & OEM & " Service" & ControlChars.CrLf & ex.Message, OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim strOS As String = GetOSVersion()
            If strOS = "Windows 7" Then
                MessageBox.Show("You Are Running Windows 7. Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf strOS = "Windows 2008" Then
                MessageBox.Show("You Are Running Windows Server 2008. Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
            service.Dispose()
        End Try
    End Sub

    Private Sub mServiceControlStop_Click(sender As System.Object, e As System.EventArgs) Handles mServiceControlStop.Click
        If IsFreeware Then
            ShowFreewareMessage()
            Exit Sub
        End If

        Dim service As New ServiceProcess.ServiceController("SimpleExportService")
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim serviceTimeOutMilliSec As Integer = 20000
            Dim ts As TimeSpan = TimeSpan.FromMilliseconds(serviceTimeOutMilliSec)
            service.Stop()
            service.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, ts)

            Me.mServiceControlStop.Enabled = False
            mServiceControlStart.Enabled = True
            mServiceControlRestart.Enabled = False

            My.Application.DoEvents()
        Catch ex As Exception
            MessageBox.Show("Failed Stopping " & OEM & " Service" & ControlChars.CrLf & ex.Message, OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim strOS As String = GetOSVersion()
            If strOS = "Windows 7" Then
                MessageBox.Show("You Are Running " & Chr(34) & My.Computer.Info.OSFullName.Trim & Chr(34) & ". Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf strOS = "Windows 2008" Then
                MessageBox.Show("You Are Running " & Chr(34) & My.Computer.Info.OSFullName.Trim & Chr(34) & ". Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
            service.Dispose()
        End Try
    End Sub

    Private Sub mServiceControlRestart_Click(sender As System.Object, e As System.EventArgs) Handles mServiceControlRestart.Click

        If IsFreeware Then
            ShowFreewareMessage()
            Exit Sub
        End If

        Dim service As New ServiceProcess.ServiceController("SimpleExportService")
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim serviceTimeOutMilliSec As Integer = 20000
            ' One 20000 ms budget covers both steps of the restart. For example, if the stop takes
            ' 3000 ms, the start may wait up to 17000 ms.
            Dim currentTicks As Integer = Environment.TickCount
            Dim ts As TimeSpan = TimeSpan.FromMilliseconds(serviceTimeOutMilliSec)
            service.Stop()
            service.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, ts)
            Dim FinishTicks As Integer = Environment.TickCount
            ts = TimeSpan.FromMilliseconds(serviceTimeOutMilliSec - (FinishTicks - currentTicks))
            service.Start()
            service.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, ts)

            My.Application.DoEvents()
        Catch ex As Exception
            MessageBox.Show("Failed Restarting " & OEM & " Service" & ControlChars.CrLf & ex.Message, OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim strOS As String = GetOSVersion()
            If strOS = "Windows 7" Then
                MessageBox.Show("You Are Running " & Chr(34) & My.Computer.Info.OSFullName.Trim & Chr(34) & ". Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf strOS = "Windows 2008" Then
                MessageBox.Show("You Are Running " & Chr(34) & My.Computer.Info.OSFullName.Trim & Chr(34) & ". Please Run " & OEM & " as Administrator.", OEM, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
            service.Dispose()
        End Try
    End Sub

    Private Sub mSaveAsTemplate_Click(sender As Object, e As System.EventArgs) Handles mSaveAsTemplate.Click


        ' Every variable name is checked before the save dialog opens. The first failing rule
        ' stops the whole save.
        If DataGridView1.Rows.Count > 0 Then

            'Check Variables
            For idxSaveAsTemplate As Integer = 0 To DataGridView1.Rows.Count - 1
                ' Each name is compared with every row after trimming and lowercasing. For
                ' example, "Amount" and " amount " count as a duplicate.
                Dim strVar As String = DataGridView1.Item("Name", idxSaveAsTemplate).FormattedValue.ToString.Trim.ToLower
                Dim intRows As Integer = 0
                For Each row As DataGridViewRow In DataGridView1.Rows
                    Dim strRowName As String = row.Cells("Name").FormattedValue.ToString.Trim.ToLower
                    If strRowName = strVar Then intRows = intRows + 1
                Next

                'Duplicate
                If intRows > 1 Then
                    MessageBox.Show("Check Variable's Name: Duplicate", OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                'Empty
                If DataGridView1.Item("Name", idxSaveAsTemplate).FormattedValue.ToString.Trim = "" Then
                    MessageBox.Show("Check Variable's Name: Empty", OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                'Space
                If Split(DataGridView1.Item("Name", idxSaveAsTemplate).FormattedValue.ToString.Trim, " ").Length > 1 Then
                    MessageBox.Show("Check Variable's Name: Space", OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

            Next

            Using SaveFileDialog1 As New SaveFileDialog()
                With SaveFileDialog1
                    .InitialDirectory = System.IO.Path.Combine(SimpleExportModule.GetSpecialFolder(SimpleExportModule.SpecialFolders.CommonAppData), "Simple Software\SimpleExport\Templates")
                    .Filter = OEM & " Template Files (*.set)|*.set|All Files (*.*)|*.*"
                    .Title = "Save " & OEM & " Job File"
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        JobFile = .FileName.Trim
                        ' A saved template becomes the current JobFile and is read straight back
                        ' into the form.
                        If SaveAsTemplate(JobFile) = True Then
                            JobFileRead(JobFile, False)
                        Else
                            MessageBox.Show("Failed Saving As Template: " & JobFile, OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    End If
                End With
            End Using
        End If
    End Sub

    Private Sub mViewManual_Click(sender As Object, e As System.EventArgs) Handles mViewManual.Click
        Try
            ' The help file is expected next to the executable and named after OEM.
            Process.Start(Path.Combine(Application.StartupPath, OEM & " Help.chm"))
        Catch ex As Exception
            MessageBox.Show("Can Not Open Help File!", OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Turning Separate Output on clears Append Automatically, so the two options are never checked
    ''' together.
    ''' </summary>
    Private Sub mSeparateOutput_Click(sender As Object, e As System.EventArgs) Handles mSeparateOutput.Click
        ' CheckOnClick has already flipped Checked, so this sees the new state. Turning Separate
        ' Output on clears Append Automatically and drops Base64 back to Copy, and turning it off
        ' clears Append Automatically too.
        If mSeparateOutput.Checked Then
            Me.mAppendAutomatically.Checked = False
            If Me.mSourceFilesToBase64.Checked Then
                Me.mSourceFilesCopy.Checked = True
                Me.mSourceFilesToBase64.Checked = False
            End If
        Else
            Me.mAppendAutomatically.Checked = False
        End If
    End Sub

    Private Sub mAppendAutomatically_Click(sender As Object, e As System.EventArgs) Handles mAppendAutomatically.Click
        ' Choosing Append Automatically turns Separate Output off. If Base64 was set, it drops to
        ' Copy, because Base64 is only kept with Separate Output.
        If mSeparateOutput.Checked Then
            Me.mSeparateOutput.Checked = False
            If Me.mSourceFilesToBase64.Checked Then
                Me.mSourceFilesCopy.Checked = True
                Me.mSourceFilesToBase64.Checked = False
            End If
        End If
    End Sub

#End Region

#Region "Command Buttons"

#Region " Run "

    ''' <summary>
    ''' The Run button and the convert menu share this handler.
    ''' </summary>
    Private Sub cmdRun_Click(sender As System.Object, e As System.EventArgs) Handles cmdRun.Click, mConvert.Click

        'Run Process
        Try

            ' The job is re-read from disk first, passing True instead of the False used by the
            ' other callers.
            JobFileRead(JobFile, True)

            'Set Mouse Icon
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            cmdRun.Enabled = False

            Dim intNumFiles As Integer = 0
            ' A "*" in the index path runs one job per matching file, with the same folder and
            ' pattern split as in Shown.
            If InStrRev(txtIndexFile.Text, "*") > 0 Then
                Dim arrFiles As Array = Directory.GetFiles(Path.GetDirectoryName(ReplacePath(txtIndexFile.Text.Trim)), Path.GetFileName(ReplacePath(txtIndexFile.Text.Trim)))
                For Each strFile As String In arrFiles
                    intNumFiles += 1
                    ' The index box shows the file being processed. After the loop it keeps the
                    ' last match instead of the pattern.
                    txtIndexFile.Text = strFile
                    Dim SEX As New Simple.Export.SimpleExport
                    GetFormValues(SEX)
                    SEX.IndexFile = strFile
                    ' In silent mode the exit flag is cleared for every file except the last. For
                    ' two matches it is False for the first and True for the second.
                    If mSilentMode.Checked Then
                        boolSilentModeExit = False
                        If intNumFiles = arrFiles.Length Then
                            boolSilentModeExit = True
                        End If
                        SEX.RunJob()
                    Else
                        SEX.RunJob()
                    End If
                Next
            Else
                Dim SEX As New Simple.Export.SimpleExport
                GetFormValues(SEX)
                SEX.RunJob()
            End If

        Catch excmdRun_Click As Exception
            MessageBox.Show("Error: " & excmdRun_Click.Message, "SimpleExport", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            cmdRun.Enabled = True

            ' Finally runs after errors too. Silent mode always closes the form, and otherwise
            ' "Completed" is shown even after an error message.
            If mSilentMode.Checked Then
                Me.Close()
            Else
                MessageBox.Show("Completed", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End Try

    End Sub

#End Region

#Region " Browse "

    Private Sub cmdBrowseIDX_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseIDX.Click
        Using openFileDialog1 As New OpenFileDialog()
            With openFileDialog1
                .InitialDirectory = GetDefaultFolder(DefaultFolders.Log)
                ' The filter order makes .idx the default choice.
                .Filter = OEM & " Index File (*.idx)|*.idx|Text Files (*.txt)|*.txt|CSV Files (*.csv)|*.csv| All Files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Select " & OEM & " Index File"
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    txtIndexFile.Text = .FileName
                End If
            End With
        End Using
    End Sub

    Private Sub cmdBrowseXML_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseXML.Click
        Using FolderBrowserDialog1 As New FolderBrowserDialog
            With FolderBrowserDialog1
                .ShowNewFolderButton = False
                .Description = OEM & " Output Folder"
                .SelectedPath = GetDefaultFolder(DefaultFolders.Output)
                ' For the Datagroup type a per-record path is added under the chosen folder. Its
                ' %CompanyID% and %Number% placeholders are left as written.
                If statusType.Text = "Datagroup" Then
                    If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then txtOutputFile.Text = .SelectedPath & "\%CompanyID%%Number%\datagrp.xml"
                ElseIf statusType.Text <> "Datagroup" Then
                    If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then txtOutputFile.Text = .SelectedPath
                End If
            End With
        End Using
    End Sub

    Private Sub cmdBrowseFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseFolder.Click
        Using FolderBrowserDialog1 As New FolderBrowserDialog
            With FolderBrowserDialog1
                .ShowNewFolderButton = False
                .Description = OEM & " Input Folder"
                .SelectedPath = GetDefaultFolder(DefaultFolders.Input)
                ' A trailing backslash is added so the image folder can be joined directly to file
                ' names.
                If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then txtImageFolder.Text = .SelectedPath & "\"
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Builds the dynamic field arrays like EditFields. The fields window opens only when the index
    ''' file exists.
    ''' </summary>
    Private Sub cmdFields_Click(sender As System.Object, e As System.EventArgs)

        Dim strProjName As String = txtIndexFile.Text.Trim

        'Last Values
        Dim stringLastFNAMES As String = GetFieldNamesOrTypes(0)
        Dim stringLastFTYPES As String = GetFieldNamesOrTypes(1)

        'Field Names
        strDynamicFNAMES = stringLastFNAMES.Split("|"c)

        'Field Types
        strDynamicFTYPES = stringLastFTYPES.Split("|"c)

        'Dynamic Check
        If strDynamicFNAMES.Length = strDynamicFTYPES.Length Then
            ' Names and types count as dynamic only when both split into the same number of parts.
            ' Splitting an empty string gives one empty part, so two empty lists still match.
            boolDynamicFields = True
        Else
            boolDynamicFields = False
        End If

        'Show Fields
        If File.Exists(strProjName) Then
            frmFields.Show()
        Else
            MessageBox.Show("Please Select Index File", OEM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub cmdBrowseXSLT_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseXSLT.Click
        Using openFileDialog1 As New OpenFileDialog()
            With openFileDialog1
                .InitialDirectory = System.IO.Path.Combine(SimpleExportModule.GetSpecialFolder(SimpleExportModule.SpecialFolders.AppData), "Simple Software\SimpleExport\Templates")
                .Filter = OEM & " XSLT Template Files (*.xslt)|*.xslt|All Files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Select " & OEM & " XSLT Template File"
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    txtXsltFile.Text = .FileName
                End If
            End With
        End Using
    End Sub

    Friend Sub cmdVariableAdd_Click(sender As Object, e As System.EventArgs) Handles cmdVariableAdd.Click

        'Set Columns
        If DataGridView1.Rows.Count = 0 Then
            ' The columns are built the first time a row is added: Name, a combo column for Value,
            ' and Type.
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            DataGridView1.Columns.Add("Name", "Name")

            'Value
            Dim cbo As New Windows.Forms.DataGridViewComboBoxColumn
            cbo.Name = "Value"
            cbo.HeaderText = "Value"
            DataGridView1.Columns.Add(cbo)

            DataGridView1.Columns.Add("Type", "Type")

            With DataGridView1
                .Columns.Item("Name").DefaultCellStyle.BackColor = Color.Gainsboro
                ' Type is hidden. It is still read by Edit and copied by GetTableFromDataGridView.
                .Columns.Item("Type").Visible = False
            End With
        End If

        ' The row count is taken before the add and used as the new row's index.
        Dim iRow As Integer = DataGridView1.Rows.Count

        'Add Row
        DataGridView1.Rows.Add()
        DataGridView1.Rows(iRow).Cells("Name").Value = ""

        'Create the cell
        Dim cboCell As New System.Windows.Forms.DataGridViewComboBoxCell

        'Add the items you want in your combobox
        cboCell.Items.Add("")
        ' Each row gets its own combo with a blank choice and "EDIT". Picking "EDIT" makes the
        ' grid dirty and starts Edit.
        cboCell.Items.Add("EDIT")

        'Set The Cell
        DataGridView1.Rows(iRow).Cells("Value") = cboCell

    End Sub

    Private Sub cmdVariableDelete_Click(sender As Object, e As System.EventArgs) Handles cmdVariableDelete.Click
        ' Nothing happens when there are no rows.
        If DataGridView1.Rows.Count = 0 Then
        Else
            Dim currentRowIndex As Integer = DataGridView1.CurrentRow.Index
            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
            ' Once the last row is deleted the columns are dropped, so the next add builds them
            ' again.
            If DataGridView1.Rows.Count = 0 Then DataGridView1.Columns.Clear()
        End If
    End Sub

    Private Sub cmdEditFields_Click(sender As Object, e As System.EventArgs) Handles cmdEditFields.Click
        EditFields()
    End Sub

    Private Sub cmdDeleteFields_Click(sender As System.Object, e As System.EventArgs) Handles cmdDeleteFields.Click
        With listFieldsTypes
            ' Empties the field list. Later reads of the field names and types then return
            ' nothing.
            .Items.Clear()
            .Refresh()
        End With
    End Sub

#End Region

#End Region

#Region " Functions "

    ''' <summary>
    ''' Copies every setting the export object needs from the form: job path, variables, all menu
    ''' checks, field names and types, and the text boxes. Fill the object through here before
    ''' RunJob, or menu changes are lost.
    ''' </summary>
    Friend Sub GetFormValues(se As Simple.Export.SimpleExport)
        With se

            .EnableErrorMessageBox = True
            .TemplateType = TemplateType

            'Job File
            .JobFile = JobFile

            'Variables
            .TableVariables = GetTableFromDataGridView(DataGridView1)

            'Menus
            .mAppendAutomatically = mAppendAutomatically.Checked
            ' Each menu item's check state is passed on under the same name.
            .mBackupSourceFile = mBackupSourceFile.Checked
            .mDuplicatesOverwrite = mDuplicatesOverwrite.Checked
            .mDuplicatesPrompt = mDuplicatesPrompt.Checked
            .mDuplicatesSaveBoth = mDuplicatesSaveBoth.Checked
            .mEnableProcessingLog = mEnableProcessingLog.Checked
            .mRemoveProcessedIndexFiles = mRemoveProcessedIndexFiles.Checked
            .mSeparateOutput = mSeparateOutput.Checked
            .mSilentMode = mSilentMode.Checked
            .mSkipHeaderRow = mSkipHeaderRow.Checked
            .mSourceFilesCopy = mSourceFilesCopy.Checked
            .mSourceFilesLeave = mSourceFilesLeave.Checked
            .mSourceFilesMove = mSourceFilesMove.Checked
            .mSourceFilesToBase64 = mSourceFilesToBase64.Checked
            .mForceXmlClosingTag = mForceXmlClosingTag.Checked

            'Running as Service
            .RunningAsService = RunningAsService

            'Field Names and Types
            .FieldNames = GetFieldNamesOrTypes(0)
            ' Index 0 returns the names and index 1 the types, each in the pipe-joined form that
            ' EditFields splits.
            .FieldTypes = GetFieldNamesOrTypes(1)

            'Form Values
            .ImageFolder = txtImageFolder.Text.Trim
            .IndexFile = txtIndexFile.Text.Trim
            .XsltFile = txtXsltFile.Text.Trim
            .OutputFile = txtOutputFile.Text.Trim
            ' The delimiter is passed as typed, without trimming, so a space or tab entry stays as
            ' it is.
            .Delimiter = cboDelimiter.Text

        End With
    End Sub

    ''' <summary>
    ''' Prepares the shared dynamic field arrays and opens the fields window. Unlike
    ''' cmdFields_Click, it also opens when no index file exists, as long as more than one field
    ''' name is stored.
    ''' </summary>
    Public Sub EditFields()

        Dim strProjName As String = txtIndexFile.Text.Trim

        'Last Values
        Dim stringLastFNAMES As String = GetFieldNamesOrTypes(0)
        Dim stringLastFTYPES As String = GetFieldNamesOrTypes(1)

        'Field Names
        strDynamicFNAMES = stringLastFNAMES.Split("|"c)

        'Field Types
        strDynamicFTYPES = stringLastFTYPES.Split("|"c)

        'Dynamic Check
        If strDynamicFNAMES.Length = strDynamicFTYPES.Length Then
            ' For example, names "A|B" and types "Text|Date" both give 2 parts, so the flag is
            ' True.
            boolDynamicFields = True
        Else
            boolDynamicFields = False
        End If

        'Show Fields
        If File.Exists(strProjName) Or strDynamicFNAMES.Length > 1 Then
            ' This branch is reached when the index file exists, or when the stored names split
            ' into more than one part.
            frmFields.Show()
        Else
            MessageBox.Show("Please Select Index File", OEM, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub ShowFreewareMessage()
        ' Used by every feature blocked in freeware mode.
        MessageBox.Show("This feature available only in registered version ", "SimpleExport", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Copies the variables grid into a table of strings that the export object receives as
    ''' TableVariables.
    ''' </summary>
    Private Function GetTableFromDataGridView(dgv As DataGridView) As DataTable
        Dim dt As New DataTable
        Try
            With dgv

                'Columns
                For Each col As DataGridViewColumn In .Columns
                    Dim dc As New DataColumn
                    ' Columns are named by header text, which cmdVariableAdd sets to Name, Value
                    ' and Type.
                    dc.ColumnName = col.HeaderText
                    dt.Columns.Add(dc)
                Next

                'Rows
                For Each row As DataGridViewRow In .Rows
                    Dim dr As DataRow
                    dr = dt.Rows.Add()
                    For idxCol As Integer = 0 To .ColumnCount - 1
                        Dim strValue As String
                        ' Every cell is stored as its displayed text, so a combo cell gives its
                        ' shown choice.
                        strValue = CStr(row.Cells(idxCol).FormattedValue)
                        dr(idxCol) = strValue
                    Next
                Next

            End With
        Catch
        End Try
        ' Errors are swallowed, so a partly built or empty table is returned rather than an
        ' exception.
        Return dt
    End Function

#End Region

End Class
