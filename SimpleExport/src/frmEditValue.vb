Public Class frmEditValue

    ''' <summary>
    ''' Shows the variable that Edit handed over as the last table of DataSet1 (Name, Value, Type).
    ''' </summary>
    Private Sub frmEditValue_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = frmSimpleExport.OEM
        Dim dt As DataTable = DataSet1.Tables(DataSet1.Tables.Count - 1)
        lblName.Text = dt.Rows(0).Item("Name").ToString
        txtValue.Text = dt.Rows(0).Item("Value").ToString
        ' The combo shows "EDIT" while it is being picked; that is no value to edit.
        If txtValue.Text = "EDIT" Then txtValue.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Writes the edited value into the current variable row as an item of its combo cell.
    ''' </summary>
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        With frmSimpleExport.DataGridView1
            If .IsCurrentCellInEditMode Then .CancelEdit()
            SetVariableValue(.CurrentRow, txtValue.Text)
        End With
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmEditValue_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        DataSet1.Tables.Clear()
    End Sub

End Class
