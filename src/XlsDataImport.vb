''' <summary>
''' Adds the rows of one loaded table as records of a form that the user picks from their
''' applications on the service. On load, the table list is filled from the first PRILALIO.frmcount
''' entries of PRILALIO.frm and the application list is fetched with Login.authtoken. Choosing an
''' application then fetches its forms. The two hashtables map the names shown in the combo boxes to
''' the link names that the service calls need, so the upload looks them up by the selected text.
''' </summary>
Public Class XlsDataImport
    Dim util As New Util
    ''' <summary>
    ''' The signed-in user's applications and the chosen application's forms: display name to link
    ''' name.
    ''' </summary>
    Dim applications As Hashtable
    Dim forms As New Hashtable

    Private Sub XlsDataImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The tables are listed in PRILALIO.frm order, so the upload can index frm with
            ' tableList.SelectedIndex.
            fill(tableList, PRILALIO.frm.Take(PRILALIO.frmcount).Select(Function(f) f.formname))
            Dim appurl As String = PRILALIO.creatorUrl & "/api/xml/applications/scope=creatorapi&serviceName=migrationTool&authtoken=" & Login.authtoken
            applications = util.parserXml(appurl, "/response/result/application_list/applications/application", "application_name", "link_name", "application", False, False)
            ' fill selects the first item, which raises appList.SelectedIndexChanged and loads
            ' that application's forms right away.
            fill(appList, applications.Keys)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in reading applications", MessageBoxButtons.OK, MessageBoxIcon.Error)
            util.writeToErrorLog("XlsDataImport-load:", ex.Message)
        End Try
    End Sub

    Private Sub appList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles appList.SelectedIndexChanged
        Try
            ' The list is cleared first so that forms of the previously chosen application don't
            ' stay listed when this fetch fails.
            formList.Items.Clear()
            Dim formurl As String = PRILALIO.creatorUrl & "/api/xml/" & applications(appList.Text) & "/formsandviews/scope=creatorapi&authtoken=" & Login.authtoken
            forms = util.parserXml(formurl, "/response/result/application/formlist/form", "displayname", "componentname", "form", False, False)
            fill(formList, forms.Keys)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in reading forms", MessageBoxButtons.OK, MessageBoxIcon.Error)
            util.writeToErrorLog("XlsDataImport-forms:", ex.Message)
        End Try
    End Sub

    Private Sub fill(ByVal list As ComboBox, ByVal names As IEnumerable)
        For Each name As String In names
            list.Items.Add(name)
        Next
        ' An empty list stays unselected, because index 0 would be out of range.
        If list.Items.Count > 0 Then
            list.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Adds the chosen table's rows as records of the chosen form, as transferdata does.
    ''' </summary>
    Private Sub uplodbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uplodbutton.Click
        ' Resetting the count means that both messages below count only this upload.
        PRILALIO.migrationcount = 0
        Try
            ' With no table selected, index -1 throws. If the load failed, applications is Nothing
            ' and its lookup throws. The catch reports either case.
            Dim f As PRILALIO.Form = PRILALIO.frm(tableList.SelectedIndex)
            PRILALIO.sendRecords(applications(appList.Text), forms(formList.Text), f, PRILALIO.ds.Tables(f.formname))
            MessageBox.Show(PRILALIO.migrationcount & " records are added to the form " & formList.Text & ".", "Successfully added", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(PRILALIO.migrationcount & " records were added before this error:" & vbCrLf & ex.Message, "Error in adding records", MessageBoxButtons.OK, MessageBoxIcon.Error)
            util.writeToErrorLog("XlsDataImport-upload:", ex.Message)
        End Try
    End Sub

    Private Sub XlsDataImport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        PRILALIO.Enabled = True
        PRILALIO.BringToFront()
    End Sub
End Class
