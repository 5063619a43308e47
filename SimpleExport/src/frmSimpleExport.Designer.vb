<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSimpleExport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimpleExport))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdVariableAdd = New System.Windows.Forms.Button()
        Me.cmdVariableDelete = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtXsltFile = New System.Windows.Forms.TextBox()
        Me.cmdBrowseXSLT = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtImageFolder = New System.Windows.Forms.TextBox()
        Me.cmdBrowseFolder = New System.Windows.Forms.Button()
        Me.cmdBrowseXML = New System.Windows.Forms.Button()
        Me.cmdBrowseIDX = New System.Windows.Forms.Button()
        Me.txtOutputFile = New System.Windows.Forms.TextBox()
        Me.txtIndexFile = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mOpenJob = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSaveJob = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSaveJobAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSaveAsTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mConvert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mAutoStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAutoStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mInstallService = New System.Windows.Forms.ToolStripMenuItem()
        Me.mServiceControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mServiceControlStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mServiceControlStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mServiceControlRestart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mServiceControlRemoveService = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAppendAutomatically = New System.Windows.Forms.ToolStripMenuItem()
        Me.mBackupSourceFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mRemoveProcessedIndexFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSourceFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSourceFilesCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSourceFilesMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSourceFilesLeave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSourceFilesToBase64 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDuplicates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDuplicatesOverwrite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDuplicatesSaveBoth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDuplicatesPrompt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSkipHeaderRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSeparateOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mForceXmlClosingTag = New System.Windows.Forms.ToolStripMenuItem()
        Me.mOptSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mSilentMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mEnableProcessingLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mViewManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mActivate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mJalnoNix = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cboDelimiter = New System.Windows.Forms.ComboBox()
        Me.lblDelimiterDesc = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmdRun = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusType = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdEditFields = New System.Windows.Forms.Button()
        Me.tabsNamesTypes = New System.Windows.Forms.TabControl()
        Me.tabFields = New System.Windows.Forms.TabPage()
        Me.cmdDeleteFields = New System.Windows.Forms.Button()
        Me.listFieldsTypes = New System.Windows.Forms.ListView()
        Me.FieldNames = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FieldTypes = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabVariables = New System.Windows.Forms.TabPage()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.tabsNamesTypes.SuspendLayout()
        Me.tabFields.SuspendLayout()
        Me.tabVariables.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'cmdVariableAdd
        '
        Me.cmdVariableAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdVariableAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdVariableAdd.Location = New System.Drawing.Point(412, 6)
        Me.cmdVariableAdd.Name = "cmdVariableAdd"
        Me.cmdVariableAdd.Size = New System.Drawing.Size(75, 25)
        Me.cmdVariableAdd.TabIndex = 2
        Me.cmdVariableAdd.Text = "&Add"
        Me.cmdVariableAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdVariableAdd.UseVisualStyleBackColor = True
        '
        'cmdVariableDelete
        '
        Me.cmdVariableDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdVariableDelete.Location = New System.Drawing.Point(331, 6)
        Me.cmdVariableDelete.Name = "cmdVariableDelete"
        Me.cmdVariableDelete.Size = New System.Drawing.Size(75, 25)
        Me.cmdVariableDelete.TabIndex = 1
        Me.cmdVariableDelete.Text = "Re&move"
        Me.cmdVariableDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdVariableDelete.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.ControlDark
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DataGridView1.Location = New System.Drawing.Point(6, 37)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Size = New System.Drawing.Size(481, 162)
        Me.DataGridView1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.txtXsltFile)
        Me.GroupBox3.Controls.Add(Me.cmdBrowseXSLT)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtImageFolder)
        Me.GroupBox3.Controls.Add(Me.cmdBrowseFolder)
        Me.GroupBox3.Controls.Add(Me.cmdBrowseXML)
        Me.GroupBox3.Controls.Add(Me.cmdBrowseIDX)
        Me.GroupBox3.Controls.Add(Me.txtOutputFile)
        Me.GroupBox3.Controls.Add(Me.txtIndexFile)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 27)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(516, 211)
        Me.GroupBox3.TabIndex = 93
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Input"
        '
        'txtXsltFile
        '
        Me.txtXsltFile.AcceptsReturn = True
        Me.txtXsltFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtXsltFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtXsltFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXsltFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtXsltFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXsltFile.Location = New System.Drawing.Point(9, 171)
        Me.txtXsltFile.MaxLength = 0
        Me.txtXsltFile.Name = "txtXsltFile"
        Me.txtXsltFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXsltFile.Size = New System.Drawing.Size(420, 20)
        Me.txtXsltFile.TabIndex = 99
        '
        'cmdBrowseXSLT
        '
        Me.cmdBrowseXSLT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowseXSLT.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseXSLT.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseXSLT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdBrowseXSLT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowseXSLT.Image = My.Resources.Resources.page_white_code
        Me.cmdBrowseXSLT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBrowseXSLT.Location = New System.Drawing.Point(435, 168)
        Me.cmdBrowseXSLT.Name = "cmdBrowseXSLT"
        Me.cmdBrowseXSLT.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdBrowseXSLT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseXSLT.Size = New System.Drawing.Size(75, 25)
        Me.cmdBrowseXSLT.TabIndex = 98
        Me.cmdBrowseXSLT.Text = "Brow&se"
        Me.cmdBrowseXSLT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBrowseXSLT.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(177, 13)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "XSLT File"
        '
        'txtImageFolder
        '
        Me.txtImageFolder.AcceptsReturn = True
        Me.txtImageFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImageFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtImageFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtImageFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtImageFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtImageFolder.Location = New System.Drawing.Point(9, 126)
        Me.txtImageFolder.MaxLength = 0
        Me.txtImageFolder.Name = "txtImageFolder"
        Me.txtImageFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtImageFolder.Size = New System.Drawing.Size(420, 20)
        Me.txtImageFolder.TabIndex = 96
        '
        'cmdBrowseFolder
        '
        Me.cmdBrowseFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowseFolder.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseFolder.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdBrowseFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowseFolder.Image = My.Resources.Resources.page_white_camera
        Me.cmdBrowseFolder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBrowseFolder.Location = New System.Drawing.Point(435, 123)
        Me.cmdBrowseFolder.Name = "cmdBrowseFolder"
        Me.cmdBrowseFolder.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdBrowseFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseFolder.Size = New System.Drawing.Size(75, 25)
        Me.cmdBrowseFolder.TabIndex = 95
        Me.cmdBrowseFolder.Text = "Bro&wse"
        Me.cmdBrowseFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBrowseFolder.UseVisualStyleBackColor = True
        '
        'cmdBrowseXML
        '
        Me.cmdBrowseXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowseXML.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdBrowseXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowseXML.Image = My.Resources.Resources.page_white_go
        Me.cmdBrowseXML.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBrowseXML.Location = New System.Drawing.Point(435, 77)
        Me.cmdBrowseXML.Name = "cmdBrowseXML"
        Me.cmdBrowseXML.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdBrowseXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseXML.Size = New System.Drawing.Size(75, 25)
        Me.cmdBrowseXML.TabIndex = 94
        Me.cmdBrowseXML.Text = "B&rowse"
        Me.cmdBrowseXML.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBrowseXML.UseVisualStyleBackColor = True
        '
        'cmdBrowseIDX
        '
        Me.cmdBrowseIDX.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowseIDX.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowseIDX.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseIDX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdBrowseIDX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowseIDX.Image = My.Resources.Resources.page_white_text
        Me.cmdBrowseIDX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBrowseIDX.Location = New System.Drawing.Point(435, 34)
        Me.cmdBrowseIDX.Name = "cmdBrowseIDX"
        Me.cmdBrowseIDX.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdBrowseIDX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseIDX.Size = New System.Drawing.Size(75, 25)
        Me.cmdBrowseIDX.TabIndex = 93
        Me.cmdBrowseIDX.Text = "&Browse"
        Me.cmdBrowseIDX.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBrowseIDX.UseVisualStyleBackColor = True
        '
        'txtOutputFile
        '
        Me.txtOutputFile.AcceptsReturn = True
        Me.txtOutputFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutputFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtOutputFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOutputFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtOutputFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOutputFile.Location = New System.Drawing.Point(9, 80)
        Me.txtOutputFile.MaxLength = 0
        Me.txtOutputFile.Name = "txtOutputFile"
        Me.txtOutputFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOutputFile.Size = New System.Drawing.Size(420, 20)
        Me.txtOutputFile.TabIndex = 91
        '
        'txtIndexFile
        '
        Me.txtIndexFile.AcceptsReturn = True
        Me.txtIndexFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIndexFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtIndexFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIndexFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtIndexFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIndexFile.Location = New System.Drawing.Point(9, 37)
        Me.txtIndexFile.MaxLength = 0
        Me.txtIndexFile.Name = "txtIndexFile"
        Me.txtIndexFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIndexFile.Size = New System.Drawing.Size(420, 20)
        Me.txtIndexFile.TabIndex = 89
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 110)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(177, 13)
        Me.Label11.TabIndex = 97
        Me.Label11.Text = "Image Folder"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(177, 13)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Output File"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(177, 13)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Index File"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mFile, Me.mOptions, Me.mHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(524, 24)
        Me.MainMenu1.TabIndex = 94
        '
        'mFile
        '
        Me.mFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mNew, Me.mOpenJob, Me.mSaveJob, Me.mSaveJobAs, Me.mSaveAsTemplate, Me.mSep1, Me.mConvert, Me.mSep3, Me.mAutoStart, Me.mAutoStop, Me.mSep5, Me.mInstallService, Me.mServiceControl, Me.mSep4, Me.mExit})
        Me.mFile.Name = "mFile"
        Me.mFile.Size = New System.Drawing.Size(37, 20)
        Me.mFile.Text = "&File"
        '
        'mNew
        '
        Me.mNew.Image = My.Resources.Resources.page
        Me.mNew.Name = "mNew"
        Me.mNew.Size = New System.Drawing.Size(217, 22)
        Me.mNew.Text = "&New"
        '
        'mOpenJob
        '
        Me.mOpenJob.Image = My.Resources.Resources.inbox
        Me.mOpenJob.Name = "mOpenJob"
        Me.mOpenJob.Size = New System.Drawing.Size(217, 22)
        Me.mOpenJob.Text = "&Open"
        '
        'mSaveJob
        '
        Me.mSaveJob.Image = My.Resources.Resources.disk
        Me.mSaveJob.Name = "mSaveJob"
        Me.mSaveJob.Size = New System.Drawing.Size(217, 22)
        Me.mSaveJob.Text = "Sa&ve"
        '
        'mSaveJobAs
        '
        Me.mSaveJobAs.Image = My.Resources.Resources.drawer
        Me.mSaveJobAs.Name = "mSaveJobAs"
        Me.mSaveJobAs.Size = New System.Drawing.Size(217, 22)
        Me.mSaveJobAs.Text = "Save &As..."
        '
        'mSaveAsTemplate
        '
        Me.mSaveAsTemplate.Image = My.Resources.Resources.plugin
        Me.mSaveAsTemplate.Name = "mSaveAsTemplate"
        Me.mSaveAsTemplate.Size = New System.Drawing.Size(217, 22)
        Me.mSaveAsTemplate.Text = "Save As &Template"
        '
        'mSep1
        '
        Me.mSep1.Name = "mSep1"
        Me.mSep1.Size = New System.Drawing.Size(214, 6)
        '
        'mConvert
        '
        Me.mConvert.Image = My.Resources.Resources.wand
        Me.mConvert.Name = "mConvert"
        Me.mConvert.Size = New System.Drawing.Size(217, 22)
        Me.mConvert.Text = "&Convert File"
        '
        'mSep3
        '
        Me.mSep3.Name = "mSep3"
        Me.mSep3.Size = New System.Drawing.Size(214, 6)
        '
        'mAutoStart
        '
        Me.mAutoStart.Image = My.Resources.Resources.control_play
        Me.mAutoStart.Name = "mAutoStart"
        Me.mAutoStart.Size = New System.Drawing.Size(217, 22)
        Me.mAutoStart.Text = "Start &Automatic Processing"
        '
        'mAutoStop
        '
        Me.mAutoStop.Image = My.Resources.Resources.control_stop
        Me.mAutoStop.Name = "mAutoStop"
        Me.mAutoStop.Size = New System.Drawing.Size(217, 22)
        Me.mAutoStop.Text = "Stop Automatic Processin&g"
        '
        'mSep5
        '
        Me.mSep5.Name = "mSep5"
        Me.mSep5.Size = New System.Drawing.Size(214, 6)
        '
        'mInstallService
        '
        Me.mInstallService.Image = My.Resources.Resources.link
        Me.mInstallService.Name = "mInstallService"
        Me.mInstallService.Size = New System.Drawing.Size(217, 22)
        Me.mInstallService.Text = "&Install Service"
        '
        'mServiceControl
        '
        Me.mServiceControl.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mServiceControlStart, Me.mServiceControlStop, Me.mServiceControlRestart, Me.mServiceControlRemoveService})
        Me.mServiceControl.Image = My.Resources.Resources.cog
        Me.mServiceControl.Name = "mServiceControl"
        Me.mServiceControl.Size = New System.Drawing.Size(217, 22)
        Me.mServiceControl.Text = "Service &Control"
        '
        'mServiceControlStart
        '
        Me.mServiceControlStart.Image = My.Resources.Resources.control_play
        Me.mServiceControlStart.Name = "mServiceControlStart"
        Me.mServiceControlStart.Size = New System.Drawing.Size(157, 22)
        Me.mServiceControlStart.Text = "&Start"
        '
        'mServiceControlStop
        '
        Me.mServiceControlStop.Image = My.Resources.Resources.control_stop
        Me.mServiceControlStop.Name = "mServiceControlStop"
        Me.mServiceControlStop.Size = New System.Drawing.Size(157, 22)
        Me.mServiceControlStop.Text = "Sto&p"
        '
        'mServiceControlRestart
        '
        Me.mServiceControlRestart.Image = My.Resources.Resources.control_repeat
        Me.mServiceControlRestart.Name = "mServiceControlRestart"
        Me.mServiceControlRestart.Size = New System.Drawing.Size(157, 22)
        Me.mServiceControlRestart.Text = "R&estart"
        '
        'mServiceControlRemoveService
        '
        Me.mServiceControlRemoveService.Image = My.Resources.Resources.link_break
        Me.mServiceControlRemoveService.Name = "mServiceControlRemoveService"
        Me.mServiceControlRemoveService.Size = New System.Drawing.Size(157, 22)
        Me.mServiceControlRemoveService.Text = "&Remove Service"
        '
        'mSep4
        '
        Me.mSep4.Name = "mSep4"
        Me.mSep4.Size = New System.Drawing.Size(214, 6)
        '
        'mExit
        '
        Me.mExit.Image = My.Resources.Resources.door_in
        Me.mExit.Name = "mExit"
        Me.mExit.Size = New System.Drawing.Size(217, 22)
        Me.mExit.Text = "E&xit"
        '
        'mOptions
        '
        Me.mOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mAppendAutomatically, Me.mBackupSourceFile, Me.mRemoveProcessedIndexFiles, Me.mSourceFiles, Me.mDuplicates, Me.mSkipHeaderRow, Me.mSeparateOutput, Me.mForceXmlClosingTag, Me.mOptSep1, Me.mSilentMode, Me.mEnableProcessingLog})
        Me.mOptions.Name = "mOptions"
        Me.mOptions.Size = New System.Drawing.Size(61, 20)
        Me.mOptions.Text = "&Options"
        '
        'mAppendAutomatically
        '
        Me.mAppendAutomatically.CheckOnClick = True
        Me.mAppendAutomatically.Name = "mAppendAutomatically"
        Me.mAppendAutomatically.Size = New System.Drawing.Size(230, 22)
        Me.mAppendAutomatically.Text = "&Append Automatically"
        '
        'mBackupSourceFile
        '
        Me.mBackupSourceFile.Checked = True
        Me.mBackupSourceFile.CheckOnClick = True
        Me.mBackupSourceFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mBackupSourceFile.Name = "mBackupSourceFile"
        Me.mBackupSourceFile.Size = New System.Drawing.Size(230, 22)
        Me.mBackupSourceFile.Text = "&Backup Source File"
        '
        'mRemoveProcessedIndexFiles
        '
        Me.mRemoveProcessedIndexFiles.CheckOnClick = True
        Me.mRemoveProcessedIndexFiles.Name = "mRemoveProcessedIndexFiles"
        Me.mRemoveProcessedIndexFiles.Size = New System.Drawing.Size(230, 22)
        Me.mRemoveProcessedIndexFiles.Text = "&Remove Processed Index Files"
        '
        'mSourceFiles
        '
        Me.mSourceFiles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mSourceFilesCopy, Me.mSourceFilesMove, Me.mSourceFilesLeave, Me.mSourceFilesToBase64})
        Me.mSourceFiles.Name = "mSourceFiles"
        Me.mSourceFiles.Size = New System.Drawing.Size(230, 22)
        Me.mSourceFiles.Text = "&Source Files"
        '
        'mSourceFilesCopy
        '
        Me.mSourceFilesCopy.Checked = True
        Me.mSourceFilesCopy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mSourceFilesCopy.Name = "mSourceFilesCopy"
        Me.mSourceFilesCopy.Size = New System.Drawing.Size(172, 22)
        Me.mSourceFilesCopy.Text = "&Copy"
        '
        'mSourceFilesMove
        '
        Me.mSourceFilesMove.Name = "mSourceFilesMove"
        Me.mSourceFilesMove.Size = New System.Drawing.Size(172, 22)
        Me.mSourceFilesMove.Text = "Mo&ve"
        '
        'mSourceFilesLeave
        '
        Me.mSourceFilesLeave.Name = "mSourceFilesLeave"
        Me.mSourceFilesLeave.Size = New System.Drawing.Size(172, 22)
        Me.mSourceFilesLeave.Text = "&Leave"
        '
        'mSourceFilesToBase64
        '
        Me.mSourceFilesToBase64.Name = "mSourceFilesToBase64"
        Me.mSourceFilesToBase64.Size = New System.Drawing.Size(172, 22)
        Me.mSourceFilesToBase64.Text = "Convert To Base&64"
        '
        'mDuplicates
        '
        Me.mDuplicates.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mDuplicatesOverwrite, Me.mDuplicatesSaveBoth, Me.mDuplicatesPrompt})
        Me.mDuplicates.Name = "mDuplicates"
        Me.mDuplicates.Size = New System.Drawing.Size(230, 22)
        Me.mDuplicates.Text = "&Duplicates"
        '
        'mDuplicatesOverwrite
        '
        Me.mDuplicatesOverwrite.Checked = True
        Me.mDuplicatesOverwrite.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mDuplicatesOverwrite.Name = "mDuplicatesOverwrite"
        Me.mDuplicatesOverwrite.Size = New System.Drawing.Size(152, 22)
        Me.mDuplicatesOverwrite.Text = "&Overwrite"
        '
        'mDuplicatesSaveBoth
        '
        Me.mDuplicatesSaveBoth.Name = "mDuplicatesSaveBoth"
        Me.mDuplicatesSaveBoth.Size = New System.Drawing.Size(152, 22)
        Me.mDuplicatesSaveBoth.Text = "&Save Both"
        '
        'mDuplicatesPrompt
        '
        Me.mDuplicatesPrompt.Name = "mDuplicatesPrompt"
        Me.mDuplicatesPrompt.Size = New System.Drawing.Size(152, 22)
        Me.mDuplicatesPrompt.Text = "&Prompt"
        '
        'mSkipHeaderRow
        '
        Me.mSkipHeaderRow.CheckOnClick = True
        Me.mSkipHeaderRow.Name = "mSkipHeaderRow"
        Me.mSkipHeaderRow.Size = New System.Drawing.Size(230, 22)
        Me.mSkipHeaderRow.Text = "Skip &Header Row"
        '
        'mSeparateOutput
        '
        Me.mSeparateOutput.CheckOnClick = True
        Me.mSeparateOutput.Name = "mSeparateOutput"
        Me.mSeparateOutput.Size = New System.Drawing.Size(230, 22)
        Me.mSeparateOutput.Text = "Separate &Output Files"
        '
        'mForceXmlClosingTag
        '
        Me.mForceXmlClosingTag.CheckOnClick = True
        Me.mForceXmlClosingTag.Name = "mForceXmlClosingTag"
        Me.mForceXmlClosingTag.Size = New System.Drawing.Size(230, 22)
        Me.mForceXmlClosingTag.Text = "&Force XML Closing Tag"
        '
        'mOptSep1
        '
        Me.mOptSep1.Name = "mOptSep1"
        Me.mOptSep1.Size = New System.Drawing.Size(227, 6)
        '
        'mSilentMode
        '
        Me.mSilentMode.CheckOnClick = True
        Me.mSilentMode.Name = "mSilentMode"
        Me.mSilentMode.Size = New System.Drawing.Size(230, 22)
        Me.mSilentMode.Text = "Silent &Mode"
        '
        'mEnableProcessingLog
        '
        Me.mEnableProcessingLog.CheckOnClick = True
        Me.mEnableProcessingLog.Name = "mEnableProcessingLog"
        Me.mEnableProcessingLog.Size = New System.Drawing.Size(230, 22)
        Me.mEnableProcessingLog.Text = "&Enable Processing Log"
        '
        'mHelp
        '
        Me.mHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mViewManual, Me.mActivate, Me.mJalnoNix, Me.mAbout})
        Me.mHelp.Name = "mHelp"
        Me.mHelp.Size = New System.Drawing.Size(44, 20)
        Me.mHelp.Text = "&Help"
        '
        'mViewManual
        '
        Me.mViewManual.Image = My.Resources.Resources.book
        Me.mViewManual.Name = "mViewManual"
        Me.mViewManual.Size = New System.Drawing.Size(207, 22)
        Me.mViewManual.Text = "View &Manual"
        '
        'mActivate
        '
        Me.mActivate.Image = My.Resources.Resources.key
        Me.mActivate.Name = "mActivate"
        Me.mActivate.Size = New System.Drawing.Size(207, 22)
        Me.mActivate.Text = "Activate/&Transfer License"
        '
        'mJalnoNix
        '
        Me.mJalnoNix.Image = My.Resources.Resources.house
        Me.mJalnoNix.Name = "mJalnoNix"
        Me.mJalnoNix.Size = New System.Drawing.Size(207, 22)
        Me.mJalnoNix.Text = "&Visit Vendor.example"
        '
        'mAbout
        '
        Me.mAbout.Image = My.Resources.Resources.help
        Me.mAbout.Name = "mAbout"
        Me.mAbout.Size = New System.Drawing.Size(207, 22)
        Me.mAbout.Text = "&About SimpleExport"
        '
        'cboDelimiter
        '
        Me.cboDelimiter.FormattingEnabled = True
        Me.cboDelimiter.Items.AddRange(New Object() {",", "Tab", "|", ";"})
        Me.cboDelimiter.Location = New System.Drawing.Point(9, 19)
        Me.cboDelimiter.Name = "cboDelimiter"
        Me.cboDelimiter.Size = New System.Drawing.Size(121, 21)
        Me.cboDelimiter.TabIndex = 93
        Me.cboDelimiter.Text = ","
        '
        'lblDelimiterDesc
        '
        Me.lblDelimiterDesc.AutoSize = True
        Me.lblDelimiterDesc.Location = New System.Drawing.Point(136, 22)
        Me.lblDelimiterDesc.Name = "lblDelimiterDesc"
        Me.lblDelimiterDesc.Size = New System.Drawing.Size(150, 13)
        Me.lblDelimiterDesc.TabIndex = 95
        Me.lblDelimiterDesc.Text = "Quotes detected automatically"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.lblDelimiterDesc)
        Me.GroupBox4.Controls.Add(Me.cmdRun)
        Me.GroupBox4.Controls.Add(Me.cboDelimiter)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 481)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(516, 53)
        Me.GroupBox4.TabIndex = 95
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Delimiter"
        '
        'cmdRun
        '
        Me.cmdRun.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdRun.Image = My.Resources.Resources.traffic
        Me.cmdRun.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRun.Location = New System.Drawing.Point(435, 16)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.cmdRun.Size = New System.Drawing.Size(75, 25)
        Me.cmdRun.TabIndex = 92
        Me.cmdRun.Text = "&Run"
        Me.cmdRun.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdRun.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusFile, Me.statusType})
        Me.StatusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 542)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(524, 20)
        Me.StatusStrip1.TabIndex = 97
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusFile
        '
        Me.statusFile.Name = "statusFile"
        Me.statusFile.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.statusFile.Size = New System.Drawing.Size(0, 0)
        '
        'statusType
        '
        Me.statusType.Name = "statusType"
        Me.statusType.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.statusType.Size = New System.Drawing.Size(0, 0)
        Me.statusType.Spring = True
        '
        'cmdEditFields
        '
        Me.cmdEditFields.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditFields.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditFields.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdEditFields.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditFields.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEditFields.Location = New System.Drawing.Point(412, 6)
        Me.cmdEditFields.Name = "cmdEditFields"
        Me.cmdEditFields.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditFields.Size = New System.Drawing.Size(75, 25)
        Me.cmdEditFields.TabIndex = 99
        Me.cmdEditFields.Text = "&Edit"
        Me.cmdEditFields.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdEditFields.UseVisualStyleBackColor = True
        '
        'tabsNamesTypes
        '
        Me.tabsNamesTypes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabsNamesTypes.Controls.Add(Me.tabFields)
        Me.tabsNamesTypes.Controls.Add(Me.tabVariables)
        Me.tabsNamesTypes.Location = New System.Drawing.Point(13, 244)
        Me.tabsNamesTypes.Name = "tabsNamesTypes"
        Me.tabsNamesTypes.SelectedIndex = 0
        Me.tabsNamesTypes.Size = New System.Drawing.Size(501, 231)
        Me.tabsNamesTypes.TabIndex = 101
        '
        'tabFields
        '
        Me.tabFields.Controls.Add(Me.cmdDeleteFields)
        Me.tabFields.Controls.Add(Me.listFieldsTypes)
        Me.tabFields.Controls.Add(Me.cmdEditFields)
        Me.tabFields.Location = New System.Drawing.Point(4, 22)
        Me.tabFields.Name = "tabFields"
        Me.tabFields.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFields.Size = New System.Drawing.Size(493, 205)
        Me.tabFields.TabIndex = 0
        Me.tabFields.Text = "Fields"
        Me.tabFields.UseVisualStyleBackColor = True
        '
        'cmdDeleteFields
        '
        Me.cmdDeleteFields.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteFields.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteFields.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdDeleteFields.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteFields.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDeleteFields.Location = New System.Drawing.Point(331, 6)
        Me.cmdDeleteFields.Name = "cmdDeleteFields"
        Me.cmdDeleteFields.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteFields.Size = New System.Drawing.Size(75, 25)
        Me.cmdDeleteFields.TabIndex = 101
        Me.cmdDeleteFields.Text = "&Delete"
        Me.cmdDeleteFields.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdDeleteFields.UseVisualStyleBackColor = True
        '
        'listFieldsTypes
        '
        Me.listFieldsTypes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listFieldsTypes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FieldNames, Me.FieldTypes})
        Me.listFieldsTypes.FullRowSelect = True
        Me.listFieldsTypes.GridLines = True
        Me.listFieldsTypes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.listFieldsTypes.Location = New System.Drawing.Point(6, 37)
        Me.listFieldsTypes.Name = "listFieldsTypes"
        Me.listFieldsTypes.Size = New System.Drawing.Size(481, 162)
        Me.listFieldsTypes.TabIndex = 100
        Me.listFieldsTypes.UseCompatibleStateImageBehavior = False
        Me.listFieldsTypes.View = System.Windows.Forms.View.Details
        '
        'FieldNames
        '
        Me.FieldNames.Text = "Name"
        Me.FieldNames.Width = 181
        '
        'FieldTypes
        '
        Me.FieldTypes.Text = "Type"
        Me.FieldTypes.Width = 207
        '
        'tabVariables
        '
        Me.tabVariables.Controls.Add(Me.cmdVariableAdd)
        Me.tabVariables.Controls.Add(Me.DataGridView1)
        Me.tabVariables.Controls.Add(Me.cmdVariableDelete)
        Me.tabVariables.Location = New System.Drawing.Point(4, 22)
        Me.tabVariables.Name = "tabVariables"
        Me.tabVariables.Padding = New System.Windows.Forms.Padding(3)
        Me.tabVariables.Size = New System.Drawing.Size(493, 205)
        Me.tabVariables.TabIndex = 1
        Me.tabVariables.Text = "Variables"
        Me.tabVariables.UseVisualStyleBackColor = True
        '
        'frmSimpleExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 562)
        Me.Controls.Add(Me.tabsNamesTypes)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(540, 600)
        Me.Name = "frmSimpleExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SimpleExport"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tabsNamesTypes.ResumeLayout(False)
        Me.tabFields.ResumeLayout(False)
        Me.tabVariables.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents txtXsltFile As System.Windows.Forms.TextBox
    Public WithEvents cmdBrowseXSLT As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtImageFolder As System.Windows.Forms.TextBox
    Public WithEvents cmdBrowseFolder As System.Windows.Forms.Button
    Public WithEvents cmdBrowseXML As System.Windows.Forms.Button
    Public WithEvents cmdBrowseIDX As System.Windows.Forms.Button
    Public WithEvents txtOutputFile As System.Windows.Forms.TextBox
    Public WithEvents txtIndexFile As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mOpenJob As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mSaveJob As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mSaveJobAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mConvert As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mAutoStart As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mAutoStop As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mSep5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mInstallService As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mRemoveProcessedIndexFiles As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mDuplicates As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mSkipHeaderRow As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mOptSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mEnableProcessingLog As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mViewManual As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mActivate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mJalnoNix As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRun As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cboDelimiter As System.Windows.Forms.ComboBox
    Friend WithEvents lblDelimiterDesc As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents mBackupSourceFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mAppendAutomatically As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mDuplicatesOverwrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mDuplicatesSaveBoth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mDuplicatesPrompt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSourceFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSourceFilesCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSourceFilesMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSourceFilesLeave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSaveAsTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSourceFilesToBase64 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statusFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusType As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mSilentMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mServiceControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mServiceControlStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mServiceControlRestart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mServiceControlStart As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mServiceControlRemoveService As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdVariableAdd As System.Windows.Forms.Button
    Friend WithEvents cmdVariableDelete As System.Windows.Forms.Button
    Friend WithEvents mSeparateOutput As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmdEditFields As System.Windows.Forms.Button
    Friend WithEvents tabsNamesTypes As System.Windows.Forms.TabControl
    Friend WithEvents tabFields As System.Windows.Forms.TabPage
    Friend WithEvents tabVariables As System.Windows.Forms.TabPage
    Friend WithEvents listFieldsTypes As System.Windows.Forms.ListView
    Friend WithEvents FieldNames As System.Windows.Forms.ColumnHeader
    Friend WithEvents FieldTypes As System.Windows.Forms.ColumnHeader
    Public WithEvents cmdDeleteFields As System.Windows.Forms.Button
    Friend WithEvents mForceXmlClosingTag As Windows.Forms.ToolStripMenuItem
End Class
