Imports System.Globalization

Public Class EnvironmentWinFormsVBTests

    ''' <summary>
    ''' Opens a new mainForm, clicks the named button the given number of times and returns each
    ''' ListView row as its text and first subitem. The rows are read before Using disposes the
    ''' form.
    ''' </summary>
    Private Function ClickRows(ByVal button As String, Optional ByVal times As Integer = 1) As String()()
        Using form As New Environment_WinForms_VB.mainForm()
            form.Show()
            For i = 1 To times
                Click(form, button)
            Next
            Return Rows(CType(Ctl(form, "EnvironmentListView"), ListView))
        End Using
    End Function

    <Fact>
    Public Sub GetMyEnvironmentFillsEightRowsWithClrVersionAndASecondClickReplacesThem()
        ' The button is clicked twice. If the second click appended, sixteen rows would come back
        ' and the label check would fail.
        Dim r = ClickRows("GetEnvironment", 2)
        Assert.Equal(New String() {"Current Directory", "Machine Name", "OS Version", "System Directory", "Ticks since last shutdown", "User Domain Name", "User Name", "CLR Version"}, r.Select(Function(x) x(0)))
        ' Row 7 is the CLR Version row and row 1 is the Machine Name row, each compared with what
        ' the framework reports.
        Assert.Equal(Environment.Version.ToString(), r(7)(1))
        Assert.Equal(Environment.MachineName, r(1)(1))
    End Sub

    <Fact>
    Public Sub GetLogicalDrivesGivesARowPerDrive()
        Dim r = ClickRows("GetDrives")
        ' There is one row per drive, in GetLogicalDrives order, with the drive name in the second
        ' column.
        Assert.Equal(Environment.GetLogicalDrives(), r.Select(Function(x) x(1)))
    End Sub

    <Fact>
    Public Sub GetSpecialFoldersGivesFourRows()
        Dim r = ClickRows("GetSpecialFolders")
        Assert.Equal(New String() {"Program Files Folder", "Application Data", "Personal Folder", "Local Application Data Folder"}, r.Select(Function(x) x(0)))
        ' Row 1 is the Application Data row, and its value must match the framework's path for
        ' that folder.
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), r(1)(1))
    End Sub

End Class

Public Class GlobalizationTests

    <Fact>
    Public Sub ChoosingACultureFillsItsPropertiesAndASecondChoiceReplacesThem()
        Using form As New Globalization.Form1()
            form.Show()
            Dim lb = CType(Ctl(form, "lb1"), ListBox)
            ' The culture list is filled once the form is shown, before any selection is made.
            Assert.Contains("fr-FR", lb.Items.Cast(Of String)())
            lb.SelectedItem = "de-DE"
            ' Choosing de-DE and then fr-FR checks that the second choice replaces the first
            ' choice's rows instead of adding to them.
            lb.SelectedItem = "fr-FR"
            Dim r = Rows(CType(Ctl(form, "lv"), ListView))
            Dim fr As New CultureInfo("fr-FR")
            ' There are thirty rows: ten property rows, seven day names and thirteen month names.
            ' Days fill rows 10 to 16 and months fill rows 17 to 29, so Month 12 lands on row 17 +
            ' 11 = 28.
            Assert.Equal(10 + 7 + 13, r.Length)
            Assert.Equal({"Name", "fr-FR"}, r(0))
            Assert.Equal({"LCID", fr.LCID.ToString()}, r(3))
            Assert.Equal({"Long Date Format", fr.DateTimeFormat.LongDatePattern}, r(4))
            Assert.Equal({"2 Letter ISO Name", "fr"}, r(9))
            Assert.Equal({"Day 1", fr.DateTimeFormat.DayNames(0)}, r(10))
            Assert.Equal({"Month 12", fr.DateTimeFormat.MonthNames(11)}, r(28))
            ' MonthNames has a thirteenth entry, which is empty for fr-FR, so the last row's value
            ' is "".
            Assert.Equal({"Month 13", ""}, r(29))
        End Using
    End Sub

End Class

Public Class HelloNETTests

    ''' <summary>
    ''' Menu items are fetched by field name, like buttons, and clicked through PerformClick.
    ''' </summary>
    Private Sub Menu(ByVal form As Object, ByVal name As String)
        CType(Ctl(form, name), MenuItem).PerformClick()
    End Sub

    <Fact>
    Public Sub ShowChild1AndShowChild2OpenMdiChildrenThatFormsCountNames()
        Using p As New HelloNET_vb.parentForm()
            p.Show()
            Menu(p, "showChild1")
            Menu(p, "showChild2")
            ' The names are sorted before comparing, so the order of MdiChildren does not matter.
            ' The second child's form is named "secondForm".
            Assert.Equal({"child1", "secondForm"}, p.MdiChildren.Select(Function(f) f.Name).OrderBy(Function(n) n))
            Assert.All(p.MdiChildren, Sub(f) Assert.True(f.Visible AndAlso f.MdiParent Is p))
            ' formsCount is expected to show the count first and then one message box per child
            ' name.
            Dim texts = Answering(Sub() Menu(p, "formsCount"))
            Assert.Equal("2", texts(0))
            Assert.Equal({"child1", "secondForm"}, texts.Skip(1).OrderBy(Function(n) n))
            ' The first message box that closing the parent raises is answered Yes.
            Answering(Sub() p.Close(), DialogResult.Yes)
        End Using
    End Sub

    <Fact>
    Public Sub CloseAllFormsLetsSecondFormRefuseOnNoAndClosesAllOnYes()
        Using p As New HelloNET_vb.parentForm()
            p.Show()
            Menu(p, "showChild1")
            Menu(p, "showChild2")
            ' When the prompt is answered No, child1 still closes but secondForm refuses, so it
            ' remains the only child.
            Dim texts = Answering(Sub() Menu(p, "closeAllForms"), DialogResult.No)
            Assert.Equal({"Are you sure you want to close?", "Canceled Closing from Second Form"}, texts)
            Assert.Equal({"secondForm"}, p.MdiChildren.Select(Function(f) f.Name))
            texts = Answering(Sub() Menu(p, "closeAllForms"), DialogResult.Yes)
            Assert.Equal({"Are you sure you want to close?", "Closing from Second Form"}, texts)
            ' Once the prompt is answered Yes, every child closes.
            Assert.Empty(p.MdiChildren)
        End Using
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        ' No Using here, because the form is expected to be gone after exitApplication. DoEvents
        ' lets pending messages run before Visible is read.
        Dim p As New HelloNET_vb.parentForm()
        p.Show()
        Menu(p, "exitApplication")
        Application.DoEvents()
        Assert.False(p.Visible)
    End Sub

End Class

Public Class IOVBTests

    <Fact>
    Public Sub ListFilesListsThePersonalFolder()
        Using form As New IO_VB.Form1()
            form.Show()
            Click(form, "ListFiles")
            ' ListFiles is clicked twice, and the list must equal the folder's files exactly once,
            ' so a refill replaces the old entries.
            Click(form, "ListFiles")
            Assert.Equal(Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Personal)), CType(Ctl(form, "ListBox1"), ListBox).Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub WriteListBoxToFileThenLoadItBackKeepsEveryLineBlankOnesIncluded()
        Dim old = Environment.CurrentDirectory
        ' A unique temporary folder becomes the current folder. Finally restores the old folder
        ' and deletes the new one even when an assertion fails.
        Dim dir = Path.Combine(Path.GetTempPath(), "iovb" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
        Try
            Using form As New IO_VB.Form1()
                form.Show()
                Dim list = CType(Ctl(form, "ListBox1"), ListBox)
                Click(form, "ReadFromFile")
                ' Reading before any write must leave the list empty rather than throw.
                Assert.Empty(list.Items)
                list.Items.AddRange(New Object() {"one", "", "three"})
                Click(form, "WriteToFile")
                ' The file is read from C:\List.txt whatever the current folder is. CRs are
                ' stripped so the check holds for either line ending, and the blank item must
                ' become an empty line.
                Assert.Equal("one" & vbLf & vbLf & "three" & vbLf, File.ReadAllText("C:\List.txt").Replace(vbCr, ""))
                ' A stale entry is added before reading back, and it must be gone afterwards, so
                ' reading clears the list first.
                list.Items.Add("stale")
                Click(form, "ReadFromFile")
                Assert.Equal({"one", "", "three"}, list.Items.Cast(Of String)())
            End Using
        Finally
            Environment.CurrentDirectory = old
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
