' Fills the list box with the name of each culture the runtime reports when the form loads.
' Whenever a name is selected, it rebuilds the details list with that culture's identifiers, long
' date pattern, text info, and localized day and month names. The selected list box text is the
' only state passed between the two handlers, and it is turned back into a CultureInfo. Main runs
' the form on a single-threaded apartment thread.
Imports System.Globalization
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    <STAThread()> _
    Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AllCultures returns neutral cultures as well as specific ones.
        For Each ci As CultureInfo In CultureInfo.GetCultures(CultureTypes.AllCultures)
            lb1.Items.Add(ci.Name)
        Next
    End Sub

    Private Sub lb1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb1.SelectedIndexChanged
        Dim slctd As String = lb1.SelectedItem
        Dim ci As New CultureInfo(slctd)
        Cursor = Cursors.WaitCursor

        lv.View = View.Details

        ' Columns and rows are cleared on each selection so entries from the previously shown
        ' culture do not pile up.
        lv.Columns.Clear()
        lv.Columns.Add("Property", 300, HorizontalAlignment.Left)
        lv.Columns.Add("Value", 300, HorizontalAlignment.Left)


        Dim daynames As String() = ci.DateTimeFormat.DayNames()
        Dim monthnames As String() = ci.DateTimeFormat.MonthNames()

        With lv.Items
            .Clear()

            .Add("Name").SubItems.Add(ci.Name)
            .Add("Display Name").SubItems.Add(ci.DisplayName)
            .Add("English Name").SubItems.Add(ci.EnglishName)
            ' LCID is an Integer, so VB converts it implicitly to the string the subitem needs.
            .Add("LCID").SubItems.Add(ci.LCID)
            .Add("Long Date Format").SubItems.Add(ci.DateTimeFormat.LongDatePattern.ToString)
            .Add("Native Name").SubItems.Add(ci.NativeName)
            .Add("Text Info").SubItems.Add(ci.TextInfo.ToString())
            .Add("3 Letter ISO Lang Name").SubItems.Add(ci.ThreeLetterISOLanguageName)
            .Add("3 Letter Windows Name").SubItems.Add(ci.ThreeLetterWindowsLanguageName)
            .Add("2 Letter ISO Name").SubItems.Add(ci.TwoLetterISOLanguageName)

            Dim i As Integer
            ' DayNames follows DayOfWeek order, so "Day 1" is Sunday in every culture.
            For i = 0 To daynames.Length - 1
                .Add("Day " & (i + 1)).SubItems.Add(daynames(i))
            Next i

            ' MonthNames holds 13 entries to allow for 13-month calendars, so a "Month 13" row
            ' always appears.
            For i = 0 To monthnames.Length - 1
                .Add("Month " & (i + 1)).SubItems.Add(monthnames(i))
            Next i

        End With
        Cursor = Cursors.Default
    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

    End Sub
End Class
