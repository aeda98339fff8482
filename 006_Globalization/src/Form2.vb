Imports System.Globalization
Imports System.Threading
Public Class Form2

    Public Sub New()
        MyBase.New()
        ' Set before InitializeComponent so designer resources load under this culture; an
        ' unsupported name throws here.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("tt-RU")
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FormatCurrency below uses CurrentCulture, which is not changed here, so its symbol can
        ' differ from the first line.
        Dim money As Integer = 100

        'Display number with current threard UI culture currency symbol
        Console.WriteLine(money.ToString("c", Thread.CurrentThread.CurrentUICulture.NumberFormat))

        'Display date with current thread UI culture date format
        Console.WriteLine(Date.Now.ToString(Thread.CurrentThread.CurrentUICulture.DateTimeFormat))

        'Display number as currency
        Console.WriteLine(FormatCurrency(money))

    End Sub
End Class
