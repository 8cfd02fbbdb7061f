''' <summary>
''' Drives the upload of an imported CSV into a new application from start to finish. The file
''' dialog is answered by UiTest's timer, the Login window is filled in, and the outcome is read
''' from two places: the recorded message boxes and the applications held by the in-process service.
''' UiTest's constructor clears Messages and the forms before each test, so each Messages assertion
''' sees only that test's boxes.
''' </summary>
Public Class CreatorTests
    Inherits UiTest

    ''' <summary>
    ''' The first record quotes its name so that the comma inside it stays one field. Three data
    ''' rows give the expected count of 3, and the spaces in the headers exercise the split between
    ''' field name and display name.
    ''' </summary>
    Private Const Orders = "Order No,Customer Name,Amount" & vbLf & "1,""Smith, Ann"",12.5" & vbLf & "2,Bob,3" & vbLf & "3,Cy,7" & vbLf

    <Fact>
    Public Sub NewApplicationGetsFormsFieldsAndEveryRecord()
        ImportCsv("orders.csv", Orders)
        ' Only the first field is current when required is set, so only Order_No becomes required,
        ' giving {True, False, False} below.
        Main.required.SelectedItem = "Yes"
        Main.InANewApplicationToolStripMenuItem.PerformClick()
        SignIn("Shop One", "ann@example.com", "secret")
        ' The link in the message is the typed name in lower case with its space turned into an
        ' underscore, so "Shop One" becomes shop_one.
        Assert.Equal({"Successfully migrated: 3 records are migrated to the application shop_one."}, Messages)
        Dim app = Service.Applications.Single(Function(a) a.Name = "Shop One")
        Dim form = app.Forms.Single()
        Assert.Equal("orders", form.Name)
        ' Field names take underscores in place of spaces, while Display keeps each header as
        ' written.
        Assert.Equal({"Order_No", "Customer_Name", "Amount"}, form.Fields.Select(Function(f) f.Name))
        Assert.Equal({"Order No", "Customer Name", "Amount"}, form.Fields.Select(Function(f) f.Display))
        Assert.Equal({True, False, False}, form.Fields.Select(Function(f) f.Required))
        Assert.Equal(3, form.Records.Count)
        Assert.Equal("Smith, Ann", form.Records(0)("Customer_Name"))
        Assert.False(ZALVEREX.My.MyProject.Forms.Login.Visible)
    End Sub

    <Fact>
    Public Sub SignInAndNameErrorsGiveLoginsMessages()
        ImportCsv("orders.csv", Orders)
        Main.InANewApplicationToolStripMenuItem.PerformClick()
        ' All four sign-ins fail and Login stays open, which is what lets each later SignIn assert
        ' that it is visible. A wrong password and an unknown user give the same message, and a
        ' name starting with a digit is refused.
        SignIn("Shop Two", "ann@example.com", "wrong")
        SignIn("Shop Two", "nobody@example.com", "secret")
        SignIn("2shop", "ann@example.com", "secret")
        ' The taken application is put straight into the service, so the fourth error comes from
        ' the name check alone.
        Service.Applications.Add(New EvdezaService.Application With {.Name = "Taken", .Link = "taken", .Owner = "ann@example.com"})
        SignIn("Taken", "ann@example.com", "secret")
        Assert.Equal({"Invalid Username and Password: Username or Password is incorrect",
                      "Invalid Username and Password: Username or Password is incorrect",
                      "Error in creating Application: Please Change your Application Name it will not start with the Number",
                      "Error in creating Application: There is already exists an application with the same name. Try giving a different name."}, Messages)
        ' None of the failed attempts leaves an application behind.
        Assert.False(Service.Applications.Any(Function(a) a.Name = "Shop Two"))
    End Sub

    <Fact>
    Public Sub NothingListeningIsOffline()
        ImportCsv("orders.csv", Orders)
        ' FreePort stops its probe listener before returning, so nothing accepts connections on
        ' that port and the sign-in request fails with the offline message.
        Main.iamUrl = "http://127.0.0.1:" & FreePort()
        Main.InANewApplicationToolStripMenuItem.PerformClick()
        SignIn("Shop Three", "ann@example.com", "secret")
        Assert.Equal({"Error in Network connection: You are offline.Try once again with proper internet connection"}, Messages)
    End Sub
End Class
