''' <summary>
''' Shows the OEM name as the About box's title and product label, and the assembly version; OK only
''' closes the box.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & frmSimpleExport.OEM
        lblProduct.Text = frmSimpleExport.OEM
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
