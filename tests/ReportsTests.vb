''' <summary>
''' Covers creating a reports database from the imported tables through ToolStripButton3 and the
''' Login window. The service keeps each database under "user/name". Each table is stored as a list
''' of string arrays, with the header row first.
''' </summary>
Public Class ReportsTests
    Inherits UiTest

    ''' <summary>
    ''' The first note mixes doubled quotes with a comma inside the quotes, and the second row ends
    ''' with an empty field. They are expected to arrive as say "hi", then go and as "".
    ''' </summary>
    Private Const Orders = "Order No,Note" & vbLf & "1,""say """"hi"""", then go""" & vbLf & "2," & vbLf

    <Fact>
    Public Sub TablesReachTheNewDatabaseWithEveryRow()
        ImportCsv("sales.csv", Orders)
        Main.ToolStripButton3.PerformClick()
        ' The name that Login proposes is kept: the file's name without its folder.
        SignIn(ZALVEREX.My.MyProject.Forms.Login.TextBox1.Text, "ann@example.com", "secret")
        Assert.Equal({"Successfully migrated: Database is successfully created into your Evdeza Reports."}, Messages)
        ' The table inside the database is named after the file without its extension.
        Dim rows = Service.Databases("ann@example.com/sales.csv")("sales")
        Assert.Equal({"Order_No", "Note"}, rows(0))
        Assert.Equal({"1", "say ""hi"", then go"}, rows(1))
        Assert.Equal({"2", ""}, rows(2))
        Assert.Equal(3, rows.Count)
    End Sub

    <Fact>
    Public Sub TakenNameAndWrongPasswordGiveMessages()
        ImportCsv("sales.csv", Orders)
        Main.ToolStripButton3.PerformClick()
        ' Reusing a name for the same user fails the second time with the existing-database
        ' message.
        SignIn("takendb", "bob@example.com", "password2")
        Main.ToolStripButton3.PerformClick()
        SignIn("takendb", "bob@example.com", "password2")
        Main.ToolStripButton3.PerformClick()
        SignIn("otherdb", "bob@example.com", "wrong")
        Assert.Equal({"Successfully migrated: Database is successfully created into your Evdeza Reports.",
                      "Error in creating Application: There is already exists an Database with the same name. Try giving a different name.",
                      "Login error: Error occurred while log in, try again or contact support@helpdesk.example for assistance."}, Messages)
        ' The wrong password leaves no database behind.
        Assert.False(Service.Databases.ContainsKey("bob@example.com/otherdb"))
    End Sub
End Class
