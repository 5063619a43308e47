Imports System.Reflection
Imports SimpleExport
Imports Xunit

''' <summary>
''' The program's jobs through its module and forms, as the menus and buttons join them. The
''' form is the thread's default instance, the one the module works on.
''' </summary>
Public Class ProgramTests

    ''' <summary>
    ''' Each test gets its own folder under the temp path, named by a GUID without hyphens, so jobs,
    ''' indexes and outputs of different tests never share a file.
    ''' </summary>
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "setests", Guid.NewGuid.ToString("N"))).FullName

    ''' <summary>
    ''' This is the same default instance that the module reaches through frmSimpleExport, so values
    ''' set here are the ones JobFileSave, JobFileRead and the others read and write.
    ''' </summary>
    Private ReadOnly Property Main As frmSimpleExport
        Get
            Return Global.SimpleExport.My.MyProject.Forms.frmSimpleExport
        End Get
    End Property

    ''' <summary>
    ''' Runs an action while a timer answers each modal dialog it opens: the dialog's text is
    ''' recorded, its text boxes get strAnswer, and it is closed with OK.
    ''' </summary>
    Private Function AnswerDialogs(ByVal action As Action, Optional ByVal strAnswer As String = "") As List(Of String)
        ' Holds what each dismissed dialog said, in the order the dialogs were answered.
        Dim lstSeen As New List(Of String)
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 ' ToArray takes a snapshot first, because setting DialogResult
                                 ' closes a form and would change OpenForms while it is being
                                 ' enumerated.
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                     If Not f.Modal Then Continue For
                                     ' A message box keeps its text in a private msgbox_text
                                     ' field, read by reflection; any other modal dialog falls
                                     ' back to its caption.
                                     Dim fld As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                     lstSeen.Add(If(fld IsNot Nothing, CStr(fld.GetValue(f)), f.Text))
                                     For Each tb As TextBox In f.Controls.OfType(Of TextBox)()
                                         tb.Text = strAnswer
                                     Next
                                     ' Setting DialogResult on a modal form ends its ShowDialog,
                                     ' so the code under test goes on as if OK were clicked.
                                     f.DialogResult = DialogResult.OK
                                 Next
                             End Sub
        ' The timer ticks on the message loop that a modal dialog runs, so it fires while action
        ' is blocked inside ShowDialog; Finally stops it even when an assertion in action fails.
        tmr.Start()
        Try
            action()
        Finally
            tmr.Stop()
        End Try
        Return lstSeen
    End Function

    Private Sub AddVariable(ByVal strName As String, ByVal strValue As String)
        ' The row is created through the form's own Add handler and filled the way JobFileRead
        ' fills it, with the value added as a combo item so the cell accepts it.
        Main.cmdVariableAdd_Click(Nothing, EventArgs.Empty)
        Dim row As DataGridViewRow = Main.DataGridView1.Rows(Main.DataGridView1.Rows.Count - 1)
        row.Cells("Name").Value = strName
        SetVariableValue(row, strValue)
        row.Cells("Type").Value = "TEXT"
    End Sub

    Private Function WriteXslt() As String
        Dim strXslt As String = Path.Combine(dir, "plain.xslt")
        ' The stylesheet wraps the input's root element in an Out element, which is enough for a
        ' run to write output and for a template to copy.
        File.WriteAllText(strXslt, "<xsl:stylesheet version=""1.0"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform""><xsl:template match=""/""><Out><xsl:copy-of select=""/*""/></Out></xsl:template></xsl:stylesheet>")
        Return strXslt
    End Function

    <Fact>
    Public Sub SaveThenOpenKeepsTheFormsValues()
        Dim strJob As String = Path.Combine(dir, "a.sej")
        With Main
            .txtIndexFile.Text = "/in/a.idx"
            .txtOutputFile.Text = "/out"
            .txtImageFolder.Text = "/img/"
            .txtXsltFile.Text = "/x/a.xslt"
            .cboDelimiter.Text = "Tab"
            .mSkipHeaderRow.Checked = True
            .mForceXmlClosingTag.Checked = True
            .mSourceFilesCopy.Checked = False
            .mSourceFilesLeave.Checked = True
            .mBackupSourceFile.Checked = False
            ' Every box, several menu flags, the fields list and one variable are set and saved,
            ' then the form is reset to defaults and the job is read back.
            SetFieldNamesTypes("Doc|Image", "TEXT|IMAGEPATH")
            AddVariable("Batch", "B7")
            Assert.True(JobFileSave(strJob, "Datagroup"))

            ' The form is shown with the Variables tab selected, so a new row's cell can be open
            ' in the editor as in normal use; DoEvents lets that layout happen first.
            .Show()
            .tabsNamesTypes.SelectedTab = .tabVariables
            Application.DoEvents()
            SettingsLoadDefault()
            FieldsClear()
            Assert.True(JobFileRead(strJob, False))
            ' EndEdit commits any cell the editor still holds, so GetFormValues reads the loaded
            ' B7.
            .DataGridView1.EndEdit()
            Dim SEX As New Simple.Export.SimpleExport
            .GetFormValues(SEX)

            Assert.Equal({"/in/a.idx", "/out", "/img/", "/x/a.xslt", "Tab"}, {.txtIndexFile.Text, .txtOutputFile.Text, .txtImageFolder.Text, .txtXsltFile.Text, .cboDelimiter.Text})
            Assert.Equal({True, True, True, False, False}, {.mSkipHeaderRow.Checked, .mForceXmlClosingTag.Checked, .mSourceFilesLeave.Checked, .mSourceFilesCopy.Checked, .mBackupSourceFile.Checked})
            ' A checked mSourceFilesLeave disables the duplicates menu, because JobFileRead sets
            ' Enabled to its negation.
            Assert.False(.mDuplicates.Enabled)
            Assert.Equal("Doc|Image", GetFieldNamesOrTypes(0))
            Assert.Equal("TEXT|IMAGEPATH", GetFieldNamesOrTypes(1))
            Assert.Equal({"Batch", "B7"}, {SEX.TableVariables.Rows(0)("Name"), SEX.TableVariables.Rows(0)("Value")})
            Assert.Equal("Datagroup", .statusType.Text)
            Assert.Equal(strJob, .statusFile.Text)
        End With
    End Sub

    <Fact>
    Public Sub QuietReadKeepsWhatWasTypedAndSaysNothingWithoutAJob()
        Dim strJob As String = Path.Combine(dir, "q.sej")
        Main.txtIndexFile.Text = "/saved.idx"
        Assert.True(JobFileSave(strJob, "Plain"))
        Main.txtIndexFile.Text = "/typed.idx"
        Main.statusType.Text = ""

        ' A quiet read changes only TemplateType and the status bar: the typed index path stays,
        ' while the type comes back as Plain.
        Assert.True(JobFileRead(strJob, True))
        Assert.Equal("/typed.idx", Main.txtIndexFile.Text)
        Assert.Equal("Plain", Main.statusType.Text)
        ' A missing job read quietly shows no dialog, and the same read when not quiet shows
        ' exactly one error.
        Assert.Empty(AnswerDialogs(Sub() Assert.False(JobFileRead(Path.Combine(dir, "none.sej"), True))))
        Assert.Single(AnswerDialogs(Sub() Assert.False(JobFileRead(Path.Combine(dir, "none.sej"), False))))
    End Sub

    <Fact>
    Public Sub SaveAsTemplateWritesTheStylesheetLineAndItsXsltBesideIt()
        Dim strXslt As String = WriteXslt()
        ' The template goes into a Templates subfolder, away from the XSLT in dir, so the
        ' stylesheet has to be copied beside it.
        Dim strTemplate As String = Path.Combine(Directory.CreateDirectory(Path.Combine(dir, "Templates")).FullName, "mine.set")
        Main.txtXsltFile.Text = strXslt

        Assert.True(SaveAsTemplate(strTemplate))
        Assert.Contains("<?xml-stylesheet type=""text/xsl"" href=""plain.xslt""?>", File.ReadAllLines(strTemplate))
        Assert.True(File.Exists(Path.Combine(dir, "Templates", "plain.xslt")))
        FieldsClear()
        Assert.True(JobFileRead(strTemplate, False))
        ' After the read, the XSLT box names the copy beside the template, not the original in
        ' dir.
        Assert.Equal(Path.Combine(dir, "Templates", "plain.xslt"), Main.txtXsltFile.Text)
    End Sub

    <Theory>
    <InlineData("Batch", "batch ", "Check Variable's Name: Duplicate")>
    <InlineData("Batch", " ", "Check Variable's Name: Empty")>
    <InlineData("Batch", "Batch No", "Check Variable's Name: Space")>
    Public Sub SaveAsTemplateRefusesBadVariableNames(ByVal strFirst As String, ByVal strSecond As String, ByVal strMessage As String)
        ' Each second name breaks one rule against Batch: it differs only in case and a trailing
        ' space, it is blank, or it holds a space; the menu shows only that message.
        FieldsClear()
        AddVariable(strFirst, "1")
        AddVariable(strSecond, "2")
        Dim lstSeen As List(Of String) = AnswerDialogs(Sub() Main.mSaveAsTemplate.PerformClick())
        Assert.Equal({strMessage}, lstSeen)
    End Sub

    <Fact>
    Public Sub EditFieldsSuggestsTypesAndSaveFillsTheList()
        Dim strIndex As String = Path.Combine(dir, "f.idx")
        ' A quoted comma split with quotes removed gives \img\1.tif, 2024-01-05, 42 and Smith,
        ' which AutoIndex suggests as IMAGEPATH, DATE, NUMBER and TEXT.
        File.WriteAllText(strIndex, """\img\1.tif"",""2024-01-05"",""42"",""Smith""" & vbCrLf)
        FieldsClear()
        Main.txtIndexFile.Text = strIndex
        Main.cboDelimiter.Text = ","
        Main.EditFields()
        Dim frm As frmFields = Global.SimpleExport.My.MyProject.Forms.frmFields
        ' A type picked for a column is copied into its name box.
        CType(frm.pnlTypes.Controls(3), ComboBox).SelectedItem = "DOCTYPE"
        ' Only the fourth column was TEXT, so only its name box kept the sample value until
        ' CopyComboBox replaced it with DOCTYPE; the others were already named after their types.
        frm.cmdSave.PerformClick()

        Assert.Equal("IMAGEPATH|DATE|NUMBER|DOCTYPE", GetFieldNamesOrTypes(0))
        Assert.Equal("IMAGEPATH|DATE|NUMBER|DOCTYPE", GetFieldNamesOrTypes(1))
    End Sub

    <Theory>
    <InlineData("skip", 9)>
    <InlineData("\img\1.tif", 3)>
    <InlineData("img\1.tif", 0)>
    <InlineData("2024-01-05", 2)>
    <InlineData("42", 1)>
    <InlineData("Smith", 0)>
    Public Sub AutoIndexSuggestsATypeForASampleValue(ByVal strValue As String, ByVal intType As Integer)
        ' A type's own name matches in any case, so skip gives SKIP's index 9; without the leading
        ' backslash a path falls through to TEXT.
        Assert.Equal(CShort(intType), AutoIndex(strValue, 0))
    End Sub

    <Fact>
    Public Sub RunExportsTheIndexWithTheFormsValues()
        Dim strIndex As String = Path.Combine(dir, "run.idx")
        File.WriteAllLines(strIndex, {"""A1"",""B1""", """A2"",""B2"""})
        FieldsClear()
        SettingsLoadDefault()
        Main.mBackupSourceFile.Checked = False
        Main.txtIndexFile.Text = strIndex
        Main.txtOutputFile.Text = Path.Combine(dir, "out")
        Main.txtXsltFile.Text = WriteXslt()
        Main.cboDelimiter.Text = ","
        SetFieldNamesTypes("First|Second", "TEXT|TEXT")

        ' The private Run handler is invoked by reflection with the defaults, backup off, and the
        ' run must end with a single Completed message.
        Dim lstSeen As List(Of String) = AnswerDialogs(Sub() GetType(frmSimpleExport).GetMethod("cmdRun_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {Nothing, EventArgs.Empty}))
        Assert.Equal({"Completed"}, lstSeen)
        ' The output is named after the index file with an .xml extension, in the output folder.
        Dim strOut As String = File.ReadAllText(Path.Combine(dir, "out", "run.xml"))
        Assert.Contains("A2", strOut)
        Assert.Contains("B2", strOut)
    End Sub

    <Fact>
    Public Sub TheLicenceStandInLeavesTheProgramFreewareAndRefusesActivation()
        OEMRegister.IsFreeware = False
        ' With no activation, ShowRegister only asks the component, and it reports no licence.
        OEMRegister.ShowRegister(False)
        Assert.True(OEMRegister.IsFreeware)

        ' A typed key gives two dialogs, first the key prompt and then Activation Failed.
        Dim lstSeen As List(Of String) = AnswerDialogs(Sub() OEMRegister.ShowRegister(True), "ABCD-1234")
        Assert.Equal(2, lstSeen.Count)
        Assert.Equal("Activation Failed", lstSeen(1))
        Assert.True(OEMRegister.IsFreeware)
        ' An empty answer skips Activate, so only the prompt is seen.
        Assert.Single(AnswerDialogs(Sub() OEMRegister.ShowRegister(True), ""))
    End Sub

End Class
