Imports System.Text.RegularExpressions

Public Class HelloWebTests

    Const Page As String = "/HelloWebvb/WebForm1.aspx"

    ''' <summary>
    ''' Posts the page back with the user name, both passwords and the LogIn button's name and
    ''' caption, so the server sees that button as the one clicked.
    ''' </summary>
    Private Function LogIn(ByVal user As String, ByVal password As String, ByVal again As String) As Reply
        Return PostBack(Page, "UserName", user, "Password", password, "Password2", again, "LogIn", "Log In")
    End Function

    ''' <summary>
    ''' Returns the text of each li inside the ValidationSummary1 div, or nothing when the div is
    ''' missing or empty.
    ''' </summary>
    Private Function Summary(ByVal r As Reply) As String()
        Dim div = Regex.Match(r.Body, "<div id=""ValidationSummary1""[^>]*>(.*?)</div>", RegexOptions.Singleline).Groups(1).Value
        Return Regex.Matches(div, "<li>(.*?)</li>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    <Fact>
    Public Sub TheRightUserAndPasswordGoToSuccessWhichSaysLoggedIn()
        Dim r = LogIn("demo.user@sample.example", "password", "password")
        ' The redirect is not followed by Send, so the 302 and its target are checked before the
        ' target page is fetched.
        Assert.Equal(302, r.Status)
        Assert.Equal("/HelloWebvb/Success.aspx", r.Location)
        Dim success = Send(r.Location)
        ' The message must appear exactly once on the target page.
        Assert.Equal(1, Regex.Matches(success.Body, "You are now logged in").Count)
    End Sub

    <Fact>
    Public Sub AWrongPasswordStaysOnThePageAndTheButtonAsksToRetry()
        ' The password differs only in case. The page stays at 200, the button's caption changes
        ' and no validator message is listed.
        Dim r = LogIn("demo.user@sample.example", "Password", "Password")
        Assert.Equal(200, r.Status)
        Assert.Contains("value=""Invalid Data, please retry"" id=""LogIn""", r.Body)
        Assert.Empty(Summary(r))
    End Sub

    <Fact>
    Public Sub TheValidatorsListEachErrorAndNothingRedirects()
        ' Each login breaks one rule and expects only that rule's message. On a validation failure
        ' the button keeps its "Log In" caption.
        Dim r = LogIn("", "password", "password")
        Assert.Equal(200, r.Status)
        Assert.Equal({"User Name is required"}, Summary(r))
        r = LogIn("demo.user", "password", "password")
        Assert.Equal({"User Name must be an e-mail address"}, Summary(r))
        r = LogIn("demo.user@sample.example", "password", "passwort")
        Assert.Equal({"The passwords do not match"}, Summary(r))
        Assert.Contains("value=""Log In"" id=""LogIn""", r.Body)
    End Sub

End Class

Public Class DataAccessWebTests

    <Fact>
    Public Sub ChoosingACustomerShowsItsOrdersWithoutTheCustomerIDColumn()
        Dim first = Send("/DataAccessWebVB/WebForm1.aspx")
        ' Each option becomes value:text, with the text HTML-decoded so that &amp; reads as "&".
        Assert.Equal({"ACMEC:Acme Corner Store", "BLUEB:Blue Bay Traders", "CEDAR:Cedar & Sons", "DUNEM:Dune Market"},
            Regex.Matches(first.Body, "<option value=""([^""]*)"">([^<]*)</option>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value & ":" & Net.WebUtility.HtmlDecode(m.Groups(2).Value)))
        ' The grid has no rows until a customer is chosen.
        Assert.Empty(Table(first.Body, "DataGrid1"))
        ' __EVENTTARGET names the drop-down as the source of the postback, as the page's
        ' auto-postback would, and the second pair sets the chosen customer.
        Dim r = PostBack("/DataAccessWebVB/WebForm1.aspx", "__EVENTTARGET", "DropDownList1", "DropDownList1", "BLUEB")
        Dim rows = Table(r.Body, "DataGrid1")
        ' The header row lists the order columns without CustomerID.
        Assert.Equal({"OrderID", "OrderDate", "ShippedDate", "Freight", "ShipCity"}, rows(0))
        Assert.Equal({"10003", "10004", "10005"}, rows.Skip(1).Select(Function(x) x(0)))
        ' The third order's ShippedDate cell is empty; Table turns its &nbsp; into "".
        Assert.Equal("", rows(3)(2))
        ' The chosen option must stay selected after the postback.
        Assert.Contains("<option selected=""selected"" value=""BLUEB"">", r.Body)
    End Sub

End Class

Public Class FirstServiceWebConsumerTests

    Const Page As String = "/firstServiceWebConsumer/WebForm1.aspx"

    <Fact>
    Public Sub GetCustomersFillsTheGridWithEveryCustomer()
        ' The Get Customers button is posted with an empty CustomerID.
        Dim rows = Table(PostBack(Page, "GetCustomers", "Get Customers", "CustomerID", "").Body, "DataGrid1")
        Assert.Equal({"CustomerID", "CompanyName"}, rows(0).Take(2))
        Assert.Equal({"ACMEC", "BLUEB", "CEDAR", "DUNEM"}, rows.Skip(1).Select(Function(x) x(0)))
    End Sub

    <Fact>
    Public Sub GetCustomerFillsTheGridWithTheTypedCustomerAndNoRowsForAnUnknownOrEmptyId()
        ' The id is sent with spaces around it and must still find the customer, giving the header
        ' plus one row.
        Dim rows = Table(PostBack(Page, "GetCustomer", "Get Customer", "CustomerID", " CEDAR ").Body, "DataGrid1")
        Assert.Equal({"CEDAR", "Cedar & Sons"}, rows(1).Take(2))
        Assert.Equal(2, rows.Length)
        ' An unknown or empty id leaves only the header row.
        Assert.Single(Table(PostBack(Page, "GetCustomer", "Get Customer", "CustomerID", "NOONE").Body, "DataGrid1"))
        Assert.Single(Table(PostBack(Page, "GetCustomer", "Get Customer", "CustomerID", "").Body, "DataGrid1"))
    End Sub

End Class

Public Class FirstServiceFormsConsumerTests

    <Fact>
    Public Sub OnLoadTheComboListsEveryCustomerIDAndChoosingOneShowsItsDataSetXml()
        Using form As New firstServiceFormsConsumer.Form1()
            form.Show()
            Dim cbo = CType(Ctl(form, "cbo"), ComboBox)
            ' The combo is filled on load, and GetItemText gives each entry's displayed text.
            Assert.Equal({"ACMEC", "BLUEB", "CEDAR", "DUNEM"}, cbo.Items.Cast(Of Object)().Select(Function(i) cbo.GetItemText(i)))
            cbo.SelectedIndex = 3
            Dim xml = Ctl(form, "rtb").Text
            Assert.Contains("<CustomerID>DUNEM</CustomerID>", xml)
            Assert.Contains("<CompanyName>Dune Market</CompanyName>", xml)
            ' Only the chosen customer's data may appear in the XML.
            Assert.DoesNotContain("ACMEC", xml)
        End Using
    End Sub

End Class
