''' <summary>
''' Edits the quoted, comma-separated choice list of the field selected in PRILALIO's grids. On load
''' it records the form and field row indexes and unpacks the stored list into one choice per line.
''' OK packs the non-blank lines back into that field, marks the field as having options and returns
''' control to PRILALIO.
''' </summary>
Public Class Input
    Dim Util As New Util
    Dim field As Integer
    Dim form As Integer

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Try
            Dim option1 As String = ""
            For i As Integer = 0 To itemlist.Lines.Length - 1
                If Not Trim(itemlist.Lines(i)) = "" Then
                    ' Each trimmed non-blank line becomes a quoted entry plus a comma, e.g. lines
                    ' Red and Blue give "Red","Blue", before the last comma is cut.
                    option1 += """" & Trim(itemlist.Lines(i)) & ""","
                End If
            Next
            If option1 = "" Then
                option1 = """Option 1"",""Option 2"",""Option 3"","
            End If
            ' Drops the trailing comma; option1 is never empty here, so one character is always
            ' there to remove.
            option1 = option1.Remove((option1.Length - 1), 1)
            ' Writes to the row indexes captured in Input_Load, not the grids' current selection.
            PRILALIO.frm(form).flddt(field).option1 = option1
            PRILALIO.frm(form).flddt(field).opt = True
            PRILALIO.Enabled = True
            PRILALIO.BringToFront()
            Me.Dispose()
            Me.Visible = False
        Catch ex As Exception
            PRILALIO.Enabled = True
            PRILALIO.BringToFront()
            Me.Dispose()
            Me.Visible = False
        End Try
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Dispose()
        Me.Visible = False
        PRILALIO.Enabled = True
        PRILALIO.BringToFront()
        Try
            ' Reverts the data type only when the field has no saved choices; lookup errors are
            ' ignored.
            If Not PRILALIO.frm(form).flddt(field).opt Then
                PRILALIO.datatype.SelectedItem = "Single Line Text"
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Input_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            field = PRILALIO.Fielddg.CurrentRow.Index
            form = PRILALIO.Formdg.CurrentRow.Index
            If Trim(PRILALIO.frm(form).flddt(field).option1) = "" Then
                PRILALIO.frm(form).flddt(field).option1 = """Choice 1"",""Choice 2"",""Choice 3"""
            End If
            itemlist.Text = PRILALIO.frm(form).flddt(field).option1
            ' Turns the stored list back into one choice per line, e.g. "Choice 1","Choice 2"
            ' becomes Choice 1 and Choice 2. Only the quotes around each choice go, so "a, b"
            ' stays one choice.
            itemlist.Text = Replace(itemlist.Text, """,""", vbCrLf)
            ' Strips the outer quotes left after the replace, which assumes the stored text starts
            ' and ends with a quote.
            itemlist.Text = itemlist.Text.Substring(1, itemlist.Text.Length - 2)
        Catch ex As Exception
            Util.writeToErrorLog("Input-load", ex.Message)
        End Try
    End Sub

    Private Sub Input_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        PRILALIO.Enabled = True
        Me.Dispose()
        Me.Visible = False
        PRILALIO.BringToFront()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
