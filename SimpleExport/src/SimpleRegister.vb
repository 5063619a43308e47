Namespace Global.OEMRegister

    ''' <summary>
    ''' The licence check: the licence component, created late-bound by its ProgId, says whether
    ''' this copy is licensed and takes activation keys.
    ''' </summary>
    Public Module SimpleRegister

        Public IsFreeware As Boolean = False

        Private Const ProtectorProgId As String = "Sentinel.SSCProtector.SSC_Protector_v6.2.7.28"

        ''' <summary>
        ''' Checks the licence; with boolActivate the user is first asked for an activation key.
        ''' </summary>
        Public Sub ShowRegister(ByVal boolActivate As Boolean)
            Dim objProtector As Object = CreateObject(ProtectorProgId)
            If boolActivate Then
                Dim strKey As String = InputBox("Activation Key:", Global.SimpleExport.My.Forms.frmSimpleExport.OEM & " - Activate/Transfer License").Trim
                If strKey <> "" AndAlso Not objProtector.Activate(strKey, String.Empty) Then
                    MessageBox.Show("Activation Failed", Global.SimpleExport.My.Forms.frmSimpleExport.OEM, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            If Not objProtector.IsLicensed() Then IsFreeware = True
        End Sub

    End Module

End Namespace
