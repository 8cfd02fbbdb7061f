''' <summary>
''' Covers adding imported rows to a form of an application that already exists on the service.
''' AddShopApplication seeds an application with two forms, Orders_Form and Staff. UploadTo signs
''' in, picks the application, form and table in the XlsDataImport window and uploads. It then
''' returns the service's copy of the chosen form, so each test can check its records alongside the
''' messages.
''' </summary>
Public Class ExistingApplicationTests
    Inherits UiTest

    Private Sub AddShopApplication()
        ' The service is shared by all test classes for the whole run, so the guard keeps repeated
        ' calls from adding a second application with the link "shop".
        If Not Service.Applications.Any(Function(a) a.Link = "shop") Then
            Dim app As New EvdezaService.Application With {.Name = "Shop", .Link = "shop", .Owner = "bob@example.com"}
            app.Forms.Add(New EvdezaService.AppForm With {.Name = "Orders_Form", .Display = "Orders"})
            app.Forms(0).Fields.Add(New EvdezaService.Field With {.Name = "Order_No"})
            app.Forms(0).Fields.Add(New EvdezaService.Field With {.Name = "Customer_Name"})
            app.Forms.Add(New EvdezaService.AppForm With {.Name = "Staff", .Display = "Staff"})
            app.Forms(1).Fields.Add(New EvdezaService.Field With {.Name = "Full_Name"})
            Service.Applications.Add(app)
        End If
    End Sub

    ''' <summary>
    ''' Signs in through File > Upload to Evdeza Creator > Add Data to Existing Application and
    ''' uploads the imported table to the form of that display name.
    ''' </summary>
    Private Function UploadTo(ByVal formDisplay As String) As EvdezaService.AppForm
        AddShopApplication()
        ImportCsv("orders.csv", "Order No,Customer Name" & vbLf & "1,Ann" & vbLf & "2,Bob" & vbLf)
        Main.InAnExistingApplicationToolStripMenuItem.PerformClick()
        ' The application name is left empty, yet the XlsDataImport window still opens, as the
        ' next assertion checks.
        SignIn("", "bob@example.com", "password2")
        Dim window = ZALVEREX.My.MyProject.Forms.XlsDataImport
        Assert.True(window.Visible)
        window.appList.SelectedItem = "Shop"
        window.formList.SelectedItem = formDisplay
        window.tableList.SelectedItem = "orders"
        window.uplodbutton.PerformClick()
        Return Service.Applications.Single(Function(a) a.Link = "shop").Forms.Single(Function(f) f.Display = formDisplay)
    End Function

    <Fact>
    Public Sub RowsBecomeRecordsOfTheChosenForm()
        Dim form = UploadTo("Orders")
        Assert.Equal({"Successfully added: 2 records are added to the form Orders."}, Messages)
        ' Records added by earlier runs stay in the shared form, so only the last two are
        ' compared.
        Assert.Equal({"Ann", "Bob"}, form.Records.Skip(form.Records.Count - 2).Select(Function(r) r("Customer_Name")))
    End Sub

    <Fact>
    Public Sub FormWithOtherFieldsGivesTheError()
        Dim form = UploadTo("Staff")
        Assert.Single(Messages)
        ' Staff has no Order_No field, so the first row already fails and the message reports a
        ' count of 0.
        Assert.StartsWith("Error in adding records: 0 records were added before this error:", Messages(0))
        Assert.Contains("No field Order_No in the form Staff", Messages(0))
        Assert.Empty(form.Records)
    End Sub
End Class
