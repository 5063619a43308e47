<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFields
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFields))
        Me.frameIndexColumns = New System.Windows.Forms.GroupBox()
        Me.pnlColumns = New System.Windows.Forms.Panel()
        Me.frameFiledTypes = New System.Windows.Forms.GroupBox()
        Me.pnlTypes = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frameFieldNames = New System.Windows.Forms.GroupBox()
        Me.pnlNames = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusIndexFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.frameIndexColumns.SuspendLayout()
        Me.frameFiledTypes.SuspendLayout()
        Me.frameFieldNames.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameIndexColumns
        '
        Me.frameIndexColumns.BackColor = System.Drawing.SystemColors.Control
        Me.frameIndexColumns.Controls.Add(Me.pnlColumns)
        Me.frameIndexColumns.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameIndexColumns.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameIndexColumns.Location = New System.Drawing.Point(9, 15)
        Me.frameIndexColumns.Name = "frameIndexColumns"
        Me.frameIndexColumns.Padding = New System.Windows.Forms.Padding(0)
        Me.frameIndexColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameIndexColumns.Size = New System.Drawing.Size(232, 293)
        Me.frameIndexColumns.TabIndex = 8
        Me.frameIndexColumns.TabStop = False
        Me.frameIndexColumns.Text = "Sample Data"
        '
        'pnlColumns
        '
        Me.pnlColumns.Location = New System.Drawing.Point(6, 19)
        Me.pnlColumns.Name = "pnlColumns"
        Me.pnlColumns.Size = New System.Drawing.Size(220, 265)
        Me.pnlColumns.TabIndex = 0
        '
        'frameFiledTypes
        '
        Me.frameFiledTypes.BackColor = System.Drawing.SystemColors.Control
        Me.frameFiledTypes.Controls.Add(Me.pnlTypes)
        Me.frameFiledTypes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameFiledTypes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameFiledTypes.Location = New System.Drawing.Point(489, 16)
        Me.frameFiledTypes.Name = "frameFiledTypes"
        Me.frameFiledTypes.Padding = New System.Windows.Forms.Padding(0)
        Me.frameFiledTypes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameFiledTypes.Size = New System.Drawing.Size(232, 293)
        Me.frameFiledTypes.TabIndex = 10
        Me.frameFiledTypes.TabStop = False
        Me.frameFiledTypes.Text = "Field Types"
        '
        'pnlTypes
        '
        Me.pnlTypes.Location = New System.Drawing.Point(6, 19)
        Me.pnlTypes.Name = "pnlTypes"
        Me.pnlTypes.Size = New System.Drawing.Size(220, 265)
        Me.pnlTypes.TabIndex = 0
        '
        'frameFieldNames
        '
        Me.frameFieldNames.BackColor = System.Drawing.SystemColors.Control
        Me.frameFieldNames.Controls.Add(Me.pnlNames)
        Me.frameFieldNames.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameFieldNames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameFieldNames.Location = New System.Drawing.Point(249, 16)
        Me.frameFieldNames.Name = "frameFieldNames"
        Me.frameFieldNames.Padding = New System.Windows.Forms.Padding(0)
        Me.frameFieldNames.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameFieldNames.Size = New System.Drawing.Size(232, 293)
        Me.frameFieldNames.TabIndex = 9
        Me.frameFieldNames.TabStop = False
        Me.frameFieldNames.Text = "Field Names"
        '
        'pnlNames
        '
        Me.pnlNames.Location = New System.Drawing.Point(6, 19)
        Me.pnlNames.Name = "pnlNames"
        Me.pnlNames.Size = New System.Drawing.Size(220, 265)
        Me.pnlNames.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusIndexFile})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 375)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(804, 22)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusIndexFile
        '
        Me.statusIndexFile.Name = "statusIndexFile"
        Me.statusIndexFile.Size = New System.Drawing.Size(56, 17)
        Me.statusIndexFile.Text = "Index File"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Image = My.Resources.Resources.cross
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(729, 120)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(70, 30)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "  Clo&se"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Image = My.Resources.Resources.textfield_rename
        Me.cmdClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClear.Location = New System.Drawing.Point(729, 69)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(70, 30)
        Me.cmdClear.TabIndex = 12
        Me.cmdClear.Text = "  &Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Image = My.Resources.Resources.disk
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(728, 22)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(70, 30)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "  &Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmFields
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 397)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.frameIndexColumns)
        Me.Controls.Add(Me.frameFiledTypes)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.frameFieldNames)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(820, 435)
        Me.Name = "frmFields"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fields"
        Me.frameIndexColumns.ResumeLayout(False)
        Me.frameFiledTypes.ResumeLayout(False)
        Me.frameFieldNames.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents frameIndexColumns As System.Windows.Forms.GroupBox
    Public WithEvents frameFiledTypes As System.Windows.Forms.GroupBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents frameFieldNames As System.Windows.Forms.GroupBox
    Friend WithEvents pnlTypes As System.Windows.Forms.Panel
    Friend WithEvents pnlColumns As System.Windows.Forms.Panel
    Friend WithEvents pnlNames As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statusIndexFile As System.Windows.Forms.ToolStripStatusLabel
End Class
