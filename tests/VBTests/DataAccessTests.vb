''' <summary>
''' 003 against the SQL Server stand-in (stubs/sqlserver), which test.sh starts.
''' </summary>
Public Class DataAccessTests

    Private Function Shown() As DataAccess_vb.Form1
        Dim form As New DataAccess_vb.Form1()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Reads a list control's entries as they are displayed. Items is reached late-bound through
    ''' Object because ListControl declares no Items of its own. Each entry then goes through
    ''' GetItemText, so bound row objects come back as their display text rather than their type
    ''' name.
    ''' </summary>
    Private Function Items(ByVal list As ListControl) As String()
        Return CType(CType(list, Object).Items, IList).Cast(Of Object)().Select(Function(i) list.GetItemText(i)).ToArray()
    End Function

    ''' <summary>
    ''' Switches the form's TabControl1 to the page with this zero-based index; tests call it before
    ''' reaching a control that sits on another page.
    ''' </summary>
    Private Sub Tab(ByVal form As Object, ByVal index As Integer)
        CType(Ctl(form, "TabControl1"), TabControl).SelectedIndex = index
    End Sub

    ''' <summary>
    ''' The names that Using a DataReader lists, clicked on the first tab.
    ''' </summary>
    Private Function AuthorNames(ByVal form As Object) As String()
        ' The UseDataReader button and ListBox1 are reached on the first page, so the tab is
        ' selected before the click.
        Tab(form, 0)
        Click(form, "UseDataReader")
        Return Items(CType(Ctl(form, "ListBox1"), ListBox))
    End Function

    ''' <summary>
    ''' Returns the three labels that the list selection handlers write, in order: the handler's
    ''' name, the selected text and a third value that depends on the list.
    ''' </summary>
    Private Function Labels(ByVal form As Object) As String()
        Return {Ctl(form, "Label1").Text, Ctl(form, "Label2").Text, Ctl(form, "Label3").Text}
    End Function

    <Fact>
    Public Sub UsingADataReaderListsEveryAuthorAsLastFirstSorted()
        Using form = Shown()
            ' The button is clicked twice and only the second result is checked, so a refill that
            ' appended instead of replacing would show duplicate names and break the sort and
            ' filter checks.
            AuthorNames(form)
            Dim names = AuthorNames(form)
            ' Comparing the list with its own current-culture sort fails on any pair of names that
            ' is out of order.
            Assert.Equal(names.OrderBy(Function(n) n, StringComparer.CurrentCulture), names)
            ' Only these four surnames are kept before comparing, so authors that other tests add,
            ' such as the one from AddAuthor, don't change the expected list.
            Assert.Equal({"Adler, Ruth", "Baxter, Ivan", "Moreno, Luis", "Walker, Nora"}, names.Where(Function(n) {"Adler", "Baxter", "Moreno", "Walker"}.Contains(n.Split(","c)(0))))
        End Using
    End Sub

    <Fact>
    Public Sub UsingADataSetListsFullNamesAndSelectingInEitherListSetsTheLabelsUntilItsButtonRefillsIt()
        Using form = Shown()
            Click(form, "UseDataSet")
            Dim checkedList = CType(Ctl(form, "CheckedListBox1"), CheckedListBox)
            Dim once = Items(checkedList)
            Assert.Contains("Walker, Nora", once)

            ' Item 1 is checked before it is selected, so the selection handler reports "Checked =
            ' True" in the third label.
            checkedList.SetItemChecked(1, True)
            checkedList.SelectedIndex = 1
            Assert.Equal({"CheckedListBox1_SelectedIndexChanged", once(1), "Checked = True"}, Labels(form))
            ' Deselecting raises the handler with index -1, as a refill's Items.Clear does under Windows.
            checkedList.SelectedIndex = -1
            ' A second click must give exactly the first list, so the refill clears the old
            ' entries before adding the new ones.
            Click(form, "UseDataSet")
            Assert.Equal(once, Items(checkedList))

            AuthorNames(form)
            Dim list = CType(Ctl(form, "ListBox1"), ListBox)
            ' For ListBox1 the third label holds the selected index as text, here "2".
            list.SelectedIndex = 2
            Assert.Equal({"ListBox1_SelectedIndexChanged", CStr(list.Items(2)), "2"}, Labels(form))
            list.SelectedIndex = -1
        End Using
    End Sub

    <Fact>
    Public Sub ShowCheckedItemsShowsOnlyTheCheckedNames()
        Using form = Shown()
            Click(form, "UseDataSet")
            Dim checkedList = CType(Ctl(form, "CheckedListBox1"), CheckedListBox)
            checkedList.SetItemChecked(0, True)
            checkedList.SetItemChecked(2, True)
            ' The single message box is expected to hold each checked item followed by a CrLf,
            ' with unchecked items left out.
            Dim texts = Answering(Sub() Click(form, "ShowCheckedItems"))
            Assert.Equal({checkedList.Items(0) & vbCrLf & checkedList.Items(2) & vbCrLf}, texts)
        End Using
    End Sub

    <Fact>
    Public Sub DataBindWithDataSetListsAuthorsAndChoosingOneShowsItsId()
        Using form = Shown()
            Click(form, "BindWithDataSet")
            Dim combo = CType(Ctl(form, "ComboBox1"), ComboBox)
            Dim names = Items(combo)
            Assert.Contains("Baxter, Ivan", names)
            ' The index is looked up by name rather than fixed, since rows added by other tests
            ' can shift the name's position.
            combo.SelectedIndex = Array.IndexOf(names, "Baxter, Ivan")
            ' Label3 is expected to show the id that belongs to the chosen name.
            Assert.Equal("202-22-2002", Ctl(form, "Label3").Text)
        End Using
    End Sub

    <Fact>
    Public Sub DataGridBindingTabLoadsOrdersFilteredToTheChosenCustomer()
        Using form = Shown()
            Tab(form, 1)
            Dim grid = CType(Ctl(form, "DataGrid1"), DataGrid)
            Dim combo = CType(Ctl(form, "ComboBox2"), ComboBox)
            Assert.Equal({"ACMEC", "BLUEB", "CEDAR", "DUNEM"}, Items(combo))
            Dim view = CType(grid.DataSource, DataView)
            ' The view's table holds all nine orders while the view shows only the first
            ' customer's two, so the grid's view is filtered rather than its table refilled.
            Assert.Equal(9, view.Table.Rows.Count)
            Assert.Equal({10001, 10002}, view.Cast(Of DataRowView)().Select(Function(r) CInt(r("OrderID"))))
            ' Choosing the second customer must change what the grid's DataSource shows to that
            ' customer's three orders.
            combo.SelectedIndex = 1
            Assert.Equal({10003, 10004, 10005}, CType(grid.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CInt(r("OrderID"))))
        End Using
    End Sub

    <Fact>
    Public Sub AddNewRecordAddsTheAuthorOnceThenShowsTheServerError()
        Using form = Shown()
            ' The id is built from the clock so each run inserts a new key. For example, at
            ' 14:05:07.1234 the first part "HHmmssfff".Substring(0, 2) gives "14" and "ss-ffff"
            ' gives "07-1234", so the id is "914-07-1234".
            Dim id = "9" & Now.ToString("HHmmssfff").Substring(0, 2) & "-" & Now.ToString("ss-ffff")
            Tab(form, 2)
            Dim values = {id, "Test", "Writer", "000 555-0000", "1 Test St.", "Testville", "TX", "75001"}
            ' TextBox1 to TextBox8 take the eight values in order.
            For i = 0 To 7
                Ctl(form, "TextBox" & (i + 1)).Text = values(i)
            Next
            Assert.Equal({"Record Added"}, Answering(Sub() Click(form, "AddAuthor")))
            ' The second click inserts the same id again, so exactly one message carrying the
            ' server's duplicate key text is expected.
            Dim second = Answering(Sub() Click(form, "AddAuthor"))
            Assert.Contains("Duplicate entry '" & id & "'", second.Single())
            Assert.Contains("Writer, Test", AuthorNames(form))
        End Using
    End Sub

    <Fact>
    Public Sub DoNonQueryDeletesEveryAuthorNamedSmith()
        Using form = Shown()
            Tab(form, 2)
            ' The id is "8" followed by the clock text without its first character. For example,
            ' at seconds 07 with fraction 1234, "07-12-1234" becomes "7-12-1234", giving
            ' "87-12-1234".
            Ctl(form, "TextBox1").Text = "8" & Now.ToString("ss-ff-ffff").Substring(1)
            Ctl(form, "TextBox3").Text = "Smith"
            ' This adds an author with the surname Smith, so the delete has at least one row to
            ' remove. The text of its message box is not checked.
            Answering(Sub() Click(form, "AddAuthor"))
            ' DoNonQuery is called directly on the form rather than through a button.
            form.DoNonQuery()
            Dim names = AuthorNames(form)
            Assert.DoesNotContain(names, Function(n) n.StartsWith("Smith,"))
            ' Checks that the delete removed only the Smith rows and left other authors in place.
            Assert.Contains("Walker, Nora", names)
        End Using
    End Sub

    <Fact>
    Public Sub DoItFillsTheAuthorsWithoutAnException()
        Using form = Shown()
            ' The test passes when DoIt returns without throwing; nothing else is checked.
            form.DoIt()
        End Using
    End Sub

    <Fact>
    Public Sub Button1BindsTheFirstCustomerToThreeBoxes()
        Using form = Shown()
            Tab(form, 2)
            ' Button1 is clicked twice, and the three boxes must still show the first customer's
            ' values afterwards.
            Click(form, "Button1")
            Click(form, "Button1")
            Assert.Equal({"Acme Corner Store", "1 Main St.", "Springfield"}, {Ctl(form, "TextBox2").Text, Ctl(form, "TextBox3").Text, Ctl(form, "TextBox4").Text})
        End Using
    End Sub

    <Fact>
    Public Sub Form2ShowsAllAuthorsOnLoad()
        Using form As New DataAccess_vb.Form2()
            form.Show()
            Dim table = CType(CType(Ctl(form, "DataGrid1"), DataGrid).DataSource, DataTable)
            ' The grid's table must have exactly two columns, last name then first name, in that
            ' order.
            Assert.Equal({"au_lname", "au_fname"}, table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
            Assert.Contains(table.Rows.Cast(Of DataRow)(), Function(r) CStr(r(0)) = "Walker" AndAlso CStr(r(1)) = "Nora")
        End Using
    End Sub

End Class
