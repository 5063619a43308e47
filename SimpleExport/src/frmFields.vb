''' <summary>
''' Builds a field-mapping editor from the first line read from the index file named on
''' frmSimpleExport, or from the stored strDynamicFNAMES when that file is missing. For each field
''' it places a numbered label in pnlColumns, a name textbox in pnlNames and a type combobox in
''' pnlTypes, all on the same 25-pixel row; the index suffix in each control's name ties the three
''' together. Changing a combo copies its type into the textbox at the same position, and scrolling
''' any panel moves the other two. Saving joins names and types with "|" for SetFieldNamesTypes and
''' sets boolDynamicFields, which on the next load makes the textboxes take strDynamicFNAMES.
''' </summary>
Public Class frmFields
    Private Sub frmFields_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = frmSimpleExport.OEM
        If IO.File.Exists(IO.Path.Combine(Environment.CurrentDirectory, "logo.ico")) Then
            Me.Icon = New System.Drawing.Icon(IO.Path.Combine(Environment.CurrentDirectory, "logo.ico"))
        End If
        Dim strFields() As String
        If IO.File.Exists(frmSimpleExport.txtIndexFile.Text.Trim) Then
            Dim myStreamReader As New IO.StreamReader(frmSimpleExport.txtIndexFile.Text.Trim, True)
            If frmSimpleExport.mSkipHeaderRow.Checked Then
                ' With the header skipped, the names and types are built from the line after it
                ' rather than from the header itself.
                myStreamReader.ReadLine()
            End If
            ' The delimiter combo shows the word "Tab" for a tab character; any other delimiter is
            ' used as typed.
            Dim tmpFieldDelim As String = frmSimpleExport.cboDelimiter.Text.Replace("Tab", vbTab)
            Dim strLine As String = myStreamReader.ReadLine
            ' Splitting on quote-delimiter-quote keeps a quoted value that contains the delimiter
            ' whole, e.g. "a","b,c" gives two pieces whose leftover outer quotes are removed later
            ' by RemoveDblQuotes; one piece means the line is not quoted that way, so it is split
            ' on the bare delimiter.
            strFields = Split(strLine, Chr(34) & tmpFieldDelim & Chr(34))
            If strFields.Length = 1 Then
                strFields = Split(strLine, tmpFieldDelim)
            End If
            myStreamReader.Close()
        Else
            strFields = strDynamicFNAMES
        End If
        ' A stored mapping with a different field count is dropped, so the textboxes are filled
        ' from the file and strDynamicFNAMES(i) is never read past its end.
        If strFields.Length <> strDynamicFNAMES.Length Then boolDynamicFields = False
        ' AutoIndex results and strDynamicFTYPES values index or match this list, so its order
        ' matters; index 0, TEXT, means no special type.
        Dim arrFieldTypes() As String = {"TEXT", "NUMBER", "DATE", "IMAGEPATH", "PAGECOUNT", _
                                                                "BATCHID", "IMAGETAG", "DOCTYPE", "OCRFILE", "SKIP", "PVFOLDER", "VWFOLDER", "OUTPUTFILE"}
        Dim strFName As String
        Dim shtFieldTypeID As Short
        Dim MyLabel(strFields.Length - 1) As Label
        Dim MyTextBox(strFields.Length - 1) As TextBox
        Dim MyComboBox(strFields.Length - 1) As ComboBox
        Dim i As Integer
        For i = 0 To strFields.Length - 1
            strFName = String.Empty
            If InStr(strFields(i), Chr(34)) > 0 Then
                strFName = RemoveDblQuotes(strFields(i))
            Else
                strFName = strFields(i)
            End If
            shtFieldTypeID = AutoIndex(strFName, i)
            ' ####################  Add Label ############################
            MyLabel(i) = New Label
            With MyLabel(i)
                .Name = "myLabel" & i.ToString
                .Text = (i + 1).ToString & ": " & strFName
                .Visible = True
                .Width = 200
                .Location = New System.Drawing.Point(0, i * 25)
            End With
            pnlColumns.Controls.Add(MyLabel(i))
            ' ################### Add TextBox #############################
            MyTextBox(i) = New TextBox
            With MyTextBox(i)
                .Name = "myTextBox" & i.ToString
                ' Without a stored mapping a detected type shows its type name, while a TEXT field
                ' keeps its column name.
                If boolDynamicFields = False Then
                    If shtFieldTypeID <> 0 Then
                        .Text = arrFieldTypes(shtFieldTypeID)
                    Else
                        .Text = strFName
                    End If
                Else
                    .Text = strDynamicFNAMES(i).Trim
                End If
                .Visible = True
                .Width = 200
                .Location = New System.Drawing.Point(0, i * 25)
            End With
            pnlNames.Controls.Add(MyTextBox(i))
            ' #################### Add To ComboBox ###########################
            MyComboBox(i) = New ComboBox()
            With MyComboBox(i)
                .Items.AddRange(arrFieldTypes) ' Fill the ComboBox with string items
                ' The selection is set before the handler is attached below, so this first
                ' selection does not run CopyComboBox and overwrite the textbox.
                .SelectedIndex = AutoIndex(strFName, i) ' Item is set to the index of available choices
                ' When AutoIndex gives TEXT and a stored mapping is active, the stored type is
                ' selected by matching item text; an unmatched value leaves TEXT.
                If .SelectedIndex = 0 And boolDynamicFields = True Then 'Fix Old Indexes recalled
                    Dim z As Integer
                    For z = 0 To .Items.Count - 1
                        If strDynamicFTYPES(i) = .Items.Item(z) Then
                            .SelectedIndex = z
                        End If
                    Next
                End If
                .Name = "myComboBox" & i.ToString
                AddHandler .SelectedIndexChanged, AddressOf CopyComboBox
                .Visible = True
                .Width = 200
                .Location = New System.Drawing.Point(0, i * 25)
            End With
            pnlTypes.Controls.Add(MyComboBox(i))
        Next
        pnlColumns.AutoScroll = True : AddHandler pnlColumns.Scroll, AddressOf pnlColumns_Scroll
        pnlNames.AutoScroll = True : AddHandler pnlNames.Scroll, AddressOf pnlNames_Scroll
        pnlTypes.AutoScroll = True : AddHandler pnlTypes.Scroll, AddressOf pnlTypes_Scroll
        statusIndexFile.Text = frmSimpleExport.txtIndexFile.Text.Trim
        ' Collects the combos showing IMAGEPATH. With exactly two on adjacent rows followed by a
        ' PAGECOUNT row (e.g. rows 3 and 4 IMAGEPATH, row 5 PAGECOUNT, so i1 = 4 and i2 = 3), the
        ' second one and its textbox become SKIP; a failed number conversion or missing control
        ' leaves the types as they are.
        Dim arrImagePathCombos As New ArrayList()
        Dim ctrl As ComboBox
        For Each ctrl In pnlTypes.Controls
            If ctrl.Text = "IMAGEPATH" Then 'Iterates all controls.
                arrImagePathCombos.Add(ctrl.Name)
            End If
        Next ctrl
        If arrImagePathCombos.Count = 2 Then
            Dim i1, i2 As Integer
            i1 = 0 : i2 = 0
            Try
                i1 = Convert.ToInt16(ExtractNumbers(arrImagePathCombos.Item(1).ToString))
                i2 = Convert.ToInt16(ExtractNumbers(arrImagePathCombos.Item(0).ToString))
                If i1 - i2 - 1 = 0 Then
                    If pnlTypes.Controls.Item(arrImagePathCombos.Item(1).ToString.Replace(i2.ToString, (i2 + 1).ToString)) IsNot Nothing Then
                        If pnlTypes.Controls.Item(arrImagePathCombos.Item(1).ToString.Replace(i1.ToString, (i1 + 1).ToString)).Text = "PAGECOUNT" Then
                            pnlTypes.Controls.Item(arrImagePathCombos.Item(1).ToString).Text = "SKIP"
                            pnlNames.Controls.Item(arrImagePathCombos.Item(1).ToString.Replace("myComboBox", "myTextBox")).Text = "SKIP"
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' A type other than TEXT is written into the textbox at the same position, found by index in
    ''' pnlNames.Controls, which relies on the textboxes having been added in row order.
    ''' </summary>
    Private Sub CopyComboBox(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender.text = "TEXT" Then
            Dim strName As String = sender.name.ToString.Replace("myComboBox", "")
            If IsNumeric(strName) Then
                Try
                    pnlNames.Controls.Item(Convert.ToInt16(strName)).Text = sender.text
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each scroll handler copies its own vertical position to the other two panels so labels,
    ''' names and types stay on the same rows.
    ''' </summary>
    Private Sub pnlColumns_Scroll()
        Dim myScrollValue As Integer = pnlColumns.VerticalScroll.Value
        pnlNames.VerticalScroll.Value = myScrollValue
        pnlTypes.VerticalScroll.Value = myScrollValue
    End Sub

    Private Sub pnlNames_Scroll()
        Dim myScrollValue As Integer = pnlNames.VerticalScroll.Value
        pnlTypes.VerticalScroll.Value = myScrollValue
        pnlColumns.VerticalScroll.Value = myScrollValue
    End Sub

    Private Sub pnlTypes_Scroll()
        Dim myScrollValue As Int16 = pnlTypes.VerticalScroll.Value
        pnlNames.VerticalScroll.Value = myScrollValue
        pnlColumns.VerticalScroll.Value = myScrollValue
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim strNames As String = String.Empty
        Dim strTypes As String = String.Empty
        Try
            ClearFieldsTypes()
            ' All but the last value get a trailing "|" and the last is appended alone, so A, B, C
            ' become "A|B|C"; with no fields Item(-1) throws, the error is ignored and the form
            ' stays open.
            For i As Integer = 0 To pnlNames.Controls.Count - 2
                strNames = strNames & pnlNames.Controls.Item(i).Text.Trim & "|"
            Next
            For i As Integer = 0 To pnlTypes.Controls.Count - 2
                strTypes = strTypes & pnlTypes.Controls.Item(i).Text.Trim & "|"
            Next
            SetFieldNamesTypes(strNames & pnlNames.Controls.Item(pnlNames.Controls.Count() - 1).Text.Trim, _
                               strTypes & pnlTypes.Controls.Item(pnlTypes.Controls.Count() - 1).Text.Trim)
            boolDynamicFields = True
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Empties every name and resets every type to TEXT; the resulting change events run
    ''' CopyComboBox, which copies nothing for TEXT, so the names stay empty.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        For Each tb As TextBox In pnlNames.Controls
            tb.Text = String.Empty
        Next
        For Each ctrl As ComboBox In pnlTypes.Controls
            ctrl.SelectedIndex = 0
        Next
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
