''' <summary>
''' Exercises the main window's field editor. A data type is chosen in the combo placed over the
''' grid cell, and some types open the Input or LOOKUP dialog. The tests also cover the property
''' controls beside the grid and the renaming of a table. While a dialog is open the main window is
''' disabled, and each test checks that it is enabled again after the dialog closes. Field state is
''' read from Main.frm(i).flddt(j), the per-table, per-field records that the grid and the controls
''' edit.
''' </summary>
Public Class FieldTests
    Inherits UiTest

    Private ReadOnly Property Forms As ZALVEREX.My.MyProject.MyForms
        Get
            Return ZALVEREX.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Enters the Data Type cell of a field, as a click does, and picks a type in the combo over it.
    ''' </summary>
    Private Sub ChooseType(ByVal row As Integer, ByVal type As String)
        ' Moving the current cell onto the Data Type column is what brings up the datatype combo;
        ' the assertion fails if that cell change did not show it.
        Main.Fielddg.CurrentCell = Main.Fielddg.Rows(row).Cells(Main.Column3.Index)
        Assert.True(Main.datatype.Visible)
        Main.datatype.SelectedItem = type
    End Sub

    <Fact>
    Public Sub ChoicesComeFromInputAndCancelFallsBackToText()
        ImportCsv("colours.csv", "Name,Colour,Size" & vbLf & "a,red,S" & vbLf)
        ChooseType(1, "Radio button")
        Assert.False(Main.Enabled)
        ' The text has a comma inside an item, a blank line and surrounding spaces. The expected
        ' option1 shows the blank line dropped, the items trimmed, and each item quoted and joined
        ' by commas.
        Forms.Input.itemlist.Text = "Red, dark" & vbCrLf & vbCrLf & " Blue "
        Forms.Input.OK.PerformClick()
        Dim colour = Main.frm(0).flddt(1)
        Assert.Equal("Radio button", colour.datatype)
        Assert.Equal("""Red, dark"",""Blue""", colour.option1)
        ' Button3 reopens the choice list, putting the stored options back one per line without
        ' their quotes.
        Main.Button3.PerformClick()
        Assert.Equal("Red, dark" & vbCrLf & "Blue", Forms.Input.itemlist.Text)
        ' Confirming the unchanged text leaves option1 exactly as it was.
        Forms.Input.OK.PerformClick()
        Assert.Equal("""Red, dark"",""Blue""", colour.option1)
        Assert.True(colour.opt)
        Assert.True(Main.Enabled)
        Assert.True(Main.Button3.Enabled)
        ChooseType(2, "Multi Select List")
        ' A list type with no options yet opens with three placeholder choices.
        Assert.Equal("Choice 1" & vbCrLf & "Choice 2" & vbCrLf & "Choice 3", Forms.Input.itemlist.Text)
        ' Cancel turns the field back into Single Line Text, both in its field record and in the
        ' grid cell.
        Forms.Input.Cancel.PerformClick()
        Assert.Equal("Single Line Text", Main.frm(0).flddt(2).datatype)
        Assert.Equal("Single Line Text", Main.Fielddg.Rows(2).Cells(Main.Column3.Index).Value)
        Assert.True(Main.Enabled)
    End Sub

    <Fact>
    Public Sub LookupMadeThroughLookupReachesTheApplication()
        ImportFile(Workbook())
        ' Selecting the second table, Rooms, makes its fields current, so row 0 of the field grid
        ' is its Room column.
        Main.Formdg.CurrentCell = Main.Formdg.Rows(1).Cells(Main.Column9.Index)
        ChooseType(0, "Lookup")
        Main.lookuprelation.PerformClick()
        Assert.False(Main.Enabled)
        ' Only Staff_List is offered; Rooms, the table being edited, is not among the lookup
        ' targets.
        Assert.Equal({"Staff_List"}, Forms.LOOKUP.formList.Items.Cast(Of String))
        Forms.LOOKUP.fieldList.SelectedItem = "Full_Name"
        Forms.LOOKUP.OK.PerformClick()
        Dim room = Main.frm(1).flddt(0)
        Assert.True(room.look)
        ' link1 shows the chosen target as table.field.
        Assert.Equal("Staff_List.Full_Name", Main.link1.Text)
        Assert.True(Main.Enabled)
        ' ToolStripButton2 starts the upload to a new application. The lookup reaches the service
        ' with Type set to Lookup and Parent holding table.field.
        Main.ToolStripButton2.PerformClick()
        SignIn("Rooms App", "ann@example.com", "secret")
        ' Forms(1) is Rooms because forms keep the sheets' order.
        Dim field = Service.Applications.Single(Function(a) a.Name = "Rooms App").Forms(1).Fields(0)
        Assert.Equal("Lookup", field.Type)
        Assert.Equal("Staff_List.Full_Name", field.Parent)
    End Sub

    <Fact>
    Public Sub PropertiesAndGridEditsAreStoredAndShownAgain()
        ImportCsv("prices.csv", "Item,Price" & vbLf & "pen,1.5" & vbLf)
        ChooseType(1, "Currency")
        ' Choosing Currency enables the decimal places box.
        Assert.True(Main.dplace.Enabled)
        Main.primary.SelectedItem = "Yes"
        Main.required.SelectedItem = "Yes"
        Main.isvisible.SelectedItem = "Yes"
        Main.defa.Text = "0.00"
        Main.dplace.Text = "3"
        ' Leaving the Price row stores the control values into its record and loads the Item row's
        ' values. That is why primary reads No and decimal places is disabled afterwards.
        Main.Fielddg.CurrentCell = Main.Fielddg.Rows(0).Cells(Main.Column4.Index)
        ' The description cell is edited through the grid's editing control, as typing into it
        ' would.
        Main.Fielddg.BeginEdit(True)
        Main.Fielddg.EditingControl.Text = "What was sold"
        Main.Fielddg.EndEdit()
        Assert.Equal("No", Main.primary.Text)
        Assert.False(Main.dplace.Enabled)
        ' Coming back to Price reloads its stored properties into the controls, which the final
        ' assertion reads.
        Main.Fielddg.CurrentCell = Main.Fielddg.Rows(1).Cells(Main.Column2.Index)
        Dim price = Main.frm(0).flddt(1)
        Assert.True(price.prim And price.req And price.priv)
        Assert.Equal("0.00", price.def)
        Assert.Equal(3, price.dp)
        Dim item = Main.frm(0).flddt(0)
        Assert.Equal("What was sold", item.desc)
        Assert.False(item.prim Or item.req Or item.priv)
        ' Item never had decimal places set and still holds 2.
        Assert.Equal(2, item.dp)
        Assert.Equal({"Yes", "Yes", "Yes", "0.00", "3", "Price"}, {Main.primary.Text, Main.required.Text, Main.isvisible.Text, Main.defa.Text, Main.dplace.Text, Main.fieldna.Text})
    End Sub

    <Fact>
    Public Sub RenameTakesNameKeysAndReachesTheDataSet()
        ImportCsv("stock.csv", "Item" & vbLf & "pen" & vbLf)
        Main.RenameToolStripMenuItem.PerformClick()
        Assert.True(Main.rename.Visible)
        Assert.Equal("stock", Main.rename.Text)
        Main.rename.Text = "Stock_2"
        ' A dash is refused, so the handler sets KeyChar to ChrW(0); Enter, ChrW(13), commits the
        ' new name.
        Dim dash As New KeyPressEventArgs("-"c)
        Dim enter As New KeyPressEventArgs(ChrW(13))
        ' OnKeyPress is protected on Control, so it is invoked through reflection to raise
        ' KeyPress as a keystroke would.
        Dim press = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        press.Invoke(Main.rename, {dash})
        Assert.Equal(ChrW(0), dash.KeyChar)
        press.Invoke(Main.rename, {enter})
        Assert.False(Main.rename.Visible)
        Assert.Equal("Stock_2", Main.frm(0).formname)
        Assert.Equal("Stock_2", Main.Formdg.Rows(0).Cells(Main.Column9.Index).Value)
        ' Renaming also renames the DataTable in ds, keeping its row and leaving no table under
        ' the old name.
        Assert.Equal(1, Main.ds.Tables("Stock_2").Rows.Count)
        Assert.False(Main.ds.Tables.Contains("stock"))
    End Sub
End Class
