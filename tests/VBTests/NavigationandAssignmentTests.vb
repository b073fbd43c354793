Imports NavigationandAssignment

''' <summary>027's menu and forms over 011's DsSalesbyCategory.</summary>
Public Class NavigationandAssignmentTests
    ''' <summary>The named controls' texts, joined by "|".</summary>
    Private Shared Function Texts(ByVal form As Form, ParamArray names As String()) As String
        ' Reads each control's Text in the order named, so three boxes on the last sales row give
        ' "Seafood|Nord-Ost Matjeshering|372.6".
        Return String.Join("|", names.Select(Function(name) Dialogs.Control(form, name).Text))
    End Function

    ''' <summary>The text boxes after each button, clicked in turn (taking the focus, as a click does).</summary>
    Private Shared Function Navigate(ByVal form As Form, ParamArray buttons As String()) As String()
        ' Returns one string per button, in click order. ToArray runs the clicks now rather than
        ' whenever the result is read.
        Return buttons.Select(Function(button)
                                  ' Selecting first moves the focus as a real click would, so a
                                  ' text box being edited loses the focus before the button acts.
                                  Dialogs.Control(form, button).Select()
                                  Dialogs.Click(form, button)
                                  Return Texts(form, "TextBox1", "TextBox2", "TextBox3")
                              End Function).ToArray()
    End Function

    <Fact>
    Public Sub EachLinkHidesTheMenuOpensItsFormModallyAndIsMarkedVisited()
        Dim opened As New List(Of String)
        Dim menu As Form1 = Nothing
        ' Records each opened form's type, whether it is modal and whether the menu is visible at
        ' that moment. It then closes the form so the link's call can return.
        Dim record As Action(Of Form) = Sub(form)
                                            opened.Add(form.GetType().Name & " " & form.Modal & " " & menu.Visible)
                                            form.Close()
                                        End Sub
        ' One handler is given per link, five in all.
        Using boxes As New Dialogs(record, record, record, record, record)
            ' menu is assigned before any link is followed, so the handler never reads it as
            ' Nothing.
            menu = New Form1()
            menu.Show()
            Dim links As LinkLabel() = Enumerable.Range(1, 5).Select(Function(i) CType(Dialogs.Control(menu, "LinkLabel" & i), LinkLabel)).ToArray()
            Assert.Equal({"TextBox Navigation", "TextBox Navigation and Formatting", "ComboBox Navigation", "Add 1 Data Source to DataGrid",
                          "Add 1 of 3 Data Sources to DataGrid"}, links.Select(Function(link) link.Text))
            For Each link As LinkLabel In links
                Assert.False(link.LinkVisited)
                Dialogs.Follow(menu, link.Name)
                ' Once the modal form closes, the link is marked visited and the menu is visible
                ' again, though the handler saw it hidden.
                Assert.True(link.LinkVisited)
                Assert.True(menu.Visible)
            Next
            menu.Dispose()
        End Using
        Assert.Equal({"Form2 True False", "Form3 True False", "Form4 True False", "Form5 True False", "Form6 True False"}, opened)
    End Sub

    <Fact>
    Public Sub TextBoxNavigationMovesThroughTheSalesRows()
        Dim seen As String() = Nothing
        ' Button4 jumps to the last row (index 10 of 11, Seafood) and Button2 steps back to index
        ' 9. Button1 then jumps to the first row and Button3 steps forward to index 1.
        Dialogs.Open(Of Form1)("LinkLabel1", Sub(form) seen = Navigate(form, "Button4", "Button2", "Button1", "Button3"))
        Assert.Equal({"Seafood|Nord-Ost Matjeshering|372.6", "Meat/Poultry|Thuringer Rostbratwurst|2079",
                      "Beverages|Steeleye Stout|504", "Condiments|Louisiana Fiery Hot Pepper Sauce|336"}, seen)
    End Sub

    <Fact>
    Public Sub FormattingShowsProductSalesAsCurrency()
        Dim seen As New List(Of String)
        Dialogs.Open(Of Form1)("LinkLabel2",
            Sub(form)
                ' Button1 goes to the first row, Button4 to the last and Button2 back one, so the
                ' edit below lands on the Meat/Poultry row.
                seen.AddRange(Navigate(form, "Button1", "Button4", "Button2"))
                Dialogs.Control(form, "TextBox3").Select()
                Dialogs.Control(form, "TextBox3").Text = "$2,100.50" 'an edit is read back from currency
                ' Moving on to Seafood and back shows $2,100.50, so the edit was read from its
                ' currency text and kept in the row.
                seen.AddRange(Navigate(form, "Button3", "Button2"))
            End Sub)
        Assert.Equal({"Beverages|Steeleye Stout|$504.00", "Seafood|Nord-Ost Matjeshering|$372.60", "Meat/Poultry|Thuringer Rostbratwurst|$2,079.00",
                      "Seafood|Nord-Ost Matjeshering|$372.60", "Meat/Poultry|Thuringer Rostbratwurst|$2,100.50"}, seen)
    End Sub

    <Fact>
    Public Sub ChoosingAProductMovesTheTextBoxesToItsRow()
        Dim seen As New List(Of String)
        Dialogs.Open(Of Form1)("LinkLabel3",
            Sub(form)
                seen.Add(Texts(form, "ComboBox1", "TextBox1", "TextBox2"))
                ' Index 5 is Pavlova; both text boxes follow to its row, as the second entry
                ' shows.
                CType(Dialogs.Control(form, "ComboBox1"), ComboBox).SelectedIndex = 5
                seen.Add(Texts(form, "ComboBox1", "TextBox1", "TextBox2"))
            End Sub)
        Assert.Equal({"Steeleye Stout|Beverages|504", "Pavlova|Confections|248.12"}, seen)
    End Sub

    <Fact>
    Public Sub LoadGridFillsSalesByCategoryAndTheRadioButtonsSwitchAlternateRowsToCyanAndBack()
        Dim seen As New List(Of Object)
        Dialogs.Open(Of Form1)("LinkLabel4",
            Sub(form)
                Dim grid As DataGrid = CType(Dialogs.Control(form, "DataGrid1"), DataGrid)
                ' The grid's own alternating colour is saved so that RadioButton2 can be shown to
                ' restore it.
                Dim own As Color = grid.AlternatingBackColor
                Dialogs.Control(form, "Button1").Select() 'a click takes the focus from the grid first
                Dialogs.Click(form, "Button1")
                Dim table As DataTable = CType(grid.DataSource, DataTable)
                ' There are eleven rows. Index 10, the last, is the same Seafood product that
                ' Button4 reached in the text-box form.
                seen.AddRange({table.TableName, table.Rows.Count, table.Rows(10)("ProductName")})
                CType(Dialogs.Control(form, "RadioButton1"), RadioButton).Checked = True
                seen.Add(grid.AlternatingBackColor)
                CType(Dialogs.Control(form, "RadioButton2"), RadioButton).Checked = True
                seen.Add(grid.AlternatingBackColor = own)
            End Sub)
        Assert.Equal(New Object() {"Sales by Category", 11, "Nord-Ost Matjeshering", Color.Cyan, True}, seen)
    End Sub

    <Fact>
    Public Sub LoadGridShowsTheDataSourcePicked()
        Dim seen As New List(Of String)
        Dialogs.Open(Of Form1)("LinkLabel5",
            Sub(form)
                ' RadioButton1 is picked twice to show that reloading the same source gives the
                ' same table.
                For Each pick As String In {"RadioButton2", "RadioButton3", "RadioButton1", "RadioButton1"}
                    CType(Dialogs.Control(form, pick), RadioButton).Checked = True
                    Dialogs.Click(form, "Button1")
                    Dim table As DataTable = CType(CType(Dialogs.Control(form, "DataGrid1"), DataGrid).DataSource, DataTable)
                    ' For each pick, records the DataSet's type, the table name, the row count and
                    ' the third column of the first row.
                    seen.Add(table.DataSet.GetType().Name & " " & table.TableName & " " & table.Rows.Count & " " & CStr(table.Rows(0)(2)))
                Next
            End Sub)
        ' RadioButton2 loads the typed 1998 set with 6 rows, RadioButton3 an untyped DataSet of 8
        ' categories, and RadioButton1 the 11-row sales set.
        Assert.Equal({"DsSalesbyCategory1998 Sales by Category 1998 6 Lakkalikoori", "DataSet Categories 8 Soft drinks, coffees, teas, beers, and ales",
                      "DsSalesbyCategory Sales by Category 11 Steeleye Stout", "DsSalesbyCategory Sales by Category 11 Steeleye Stout"}, seen)
    End Sub
End Class
