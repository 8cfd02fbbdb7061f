''' <summary>
''' Makes the field selected in PRILALIO's grids a lookup to a field of another imported form. Load
''' lists every other form, and parents maps each list position back to its frm index. Picking a
''' form lists its fields, and OK records the relation through addRelation and refreshes PRILALIO's
''' field grid and properties. Closing, by either button, re-enables PRILALIO, which disabled itself
''' before showing this dialog.
''' </summary>
Public Class LOOKUP
    Dim util As New Util
    Dim field As Integer
    Dim form As Integer
    ''' <summary>
    ''' The frm index of each entry of formList: every imported form but the current one.
    ''' </summary>
    Dim parents As New List(Of Integer)

    Private Sub LOOKUP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The grid rows selected when the dialog opens pick the field, as in Input.
            field = PRILALIO.Fielddg.CurrentRow.Index
            form = PRILALIO.Formdg.CurrentRow.Index
            For i As Integer = 0 To PRILALIO.frmcount - 1
                ' The current form is skipped. With three forms and form 1 current, parents is {0,
                ' 2}, so list item 1 stands for frm(2).
                If i <> form Then
                    parents.Add(i)
                    formList.Items.Add(PRILALIO.frm(i).formname)
                End If
            Next
            If formList.Items.Count > 0 Then
                ' Setting the index raises formList_SelectedIndexChanged, which fills fieldList
                ' for the first form.
                formList.SelectedIndex = 0
            End If
        Catch ex As Exception
            util.writeToErrorLog("LOOKUP-load", ex.Message)
        End Try
    End Sub

    Private Sub formList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles formList.SelectedIndexChanged
        fieldList.Items.Clear()
        Dim parent As PRILALIO.Form = PRILALIO.frm(parents(formList.SelectedIndex))
        For j As Integer = 0 To parent.fldcount - 1
            fieldList.Items.Add(parent.flddt(j).fldname)
        Next
        If fieldList.Items.Count > 0 Then
            fieldList.SelectedIndex = 0
        End If
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Try
            Dim parent As PRILALIO.Form = PRILALIO.frm(parents(formList.SelectedIndex))
            Dim child As PRILALIO.Form = PRILALIO.frm(form)
            ' addRelation sets the child field's datatype to "Lookup", which the next line copies
            ' into the Data Type cell.
            PRILALIO.addRelation(parent, parent.flddt(fieldList.SelectedIndex), child, child.flddt(field))
            PRILALIO.Fielddg.Rows(field).Cells(PRILALIO.Column3.Index).Value = child.flddt(field).datatype
            PRILALIO.showField()
        Catch ex As Exception
            util.writeToErrorLog("LOOKUP-OK", ex.Message)
        End Try
        ' Closing happens even after a logged failure, so FormClosing still re-enables PRILALIO.
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub LOOKUP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        PRILALIO.Enabled = True
        PRILALIO.BringToFront()
    End Sub
End Class
