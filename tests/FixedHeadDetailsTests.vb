Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

' Drives the page served by ./run.sh over HTTP the way a browser does: Save posts the view
' state, the event validation, __EVENTTARGET=btnsave and hidResult, asynchronously as
' UpdatePanel1 does, or as a full postback.
Public Class FixedHeadDetailsTests
    ''' <summary>
    ''' The tests share one running page and its database, so each test first saves a known set of
    ''' orders before checking anything.
    ''' </summary>
    Private Const Url As String = "http://127.0.0.1:8080/IP/FixedHeadDetails.aspx"
    ''' <summary>
    ''' These are the sample codes in the order the page lists them; every orders array uses the
    ''' same positions, and AssertStored expects exactly these keys.
    ''' </summary>
    Private Shared ReadOnly Codes As String() = {"FH01", "FH02", "FH03", "FH04", "FH05"}
    Private ReadOnly client As New HttpClient()

    Private Function GetPage() As String
        Return client.GetStringAsync(Url).Result
    End Function

    ' The stored orders as the freshly opened page lists them, by code.
    Private Function ListedOrders() As Dictionary(Of String, String)
        Dim html As String = GetPage()
        ' Both patterns depend on the attribute order the page renders, and the count check lets
        ' the i-th order box be paired with the i-th hidden code.
        Dim orders = Regex.Matches(html, "value=""(\d*)"" maxlength=""3"" name=""rptfixedhead\$ctl\d+\$txtpcnorder""")
        Dim codes = Regex.Matches(html, "name=""rptfixedhead\$ctl\d+\$hdnpccode"" id=""\w+"" type=""hidden"" value=""(\w+)""")
        Assert.Equal(codes.Count, orders.Count)
        Dim listed As New Dictionary(Of String, String)
        For i As Integer = 0 To codes.Count - 1
            listed(codes(i).Groups(1).Value) = orders(i).Groups(1).Value
        Next
        Return listed
    End Function

    ' Opens the page, types the orders into the boxes of the sample heads and clicks Save,
    ' answering the confirmation with hidResult.
    Private Function Save(hidResult As String, ParamArray orders As String()) As String
        Return Post(True, hidResult, orders)
    End Function

    Private Function Post(async As Boolean, hidResult As String, orders As String()) As String
        Dim html As String = GetPage()
        Dim form As New Dictionary(Of String, String) From {
            {"__EVENTTARGET", "btnsave"}, {"__EVENTARGUMENT", ""}, {"hidResult", hidResult}}
        ' The view state and event validation come from a freshly loaded page so that the server
        ' accepts the postback as its own.
        For Each field As Match In Regex.Matches(html, "name=""(__VIEWSTATE|__EVENTVALIDATION)"" id=""\w+"" value=""([^""]*)""")
            form(field.Groups(1).Value) = field.Groups(2).Value
        Next
        For Each row As Match In Regex.Matches(html, "name=""(rptfixedhead\$(ctl\d+)\$hdnpccode)"" id=""\w+"" type=""hidden"" value=""(\w+)""")
            form(row.Groups(1).Value) = row.Groups(3).Value
            ' Each row's box gets the order at its code's position in Codes; a listed code missing
            ' from Codes gives index -1, and the lookup throws.
            form("rptfixedhead$" & row.Groups(2).Value & "$txtpcnorder") = orders(Array.IndexOf(Codes, row.Groups(3).Value))
        Next
        Dim request As New HttpRequestMessage(HttpMethod.Post, Url)
        If async Then
            ' These two fields and the header make the server answer with a partial-page delta for
            ' UpdatePanel1 instead of a whole page.
            form("ScriptManager1") = "UpdatePanel1|btnsave"
            form("__ASYNCPOST") = "true"
            request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        End If
        request.Content = New FormUrlEncodedContent(form)
        Dim response As HttpResponseMessage = client.SendAsync(request).Result
        response.EnsureSuccessStatusCode()
        Return response.Content.ReadAsStringAsync().Result
    End Function

    Private Sub AssertStored(ParamArray orders As String())
        Dim listed = ListedOrders()
        Assert.Equal(Codes, listed.Keys.ToArray())
        Assert.Equal(orders, listed.Values.ToArray())
    End Sub

    <Fact>
    Public Sub ListShowsEveryHeadWithItsStoredOrder()
        ' FH01 to FH05 are given 4, 0, 1, 0 and 2, and the page must show the names and aliases of
        ' the seeded heads.
        Save("1", "4", "0", "1", "0", "2")
        Dim html As String = GetPage()
        Assert.Matches("<th[^>]*>S.No</th>", html)
        Assert.Contains("function ShowError(", html)
        For Each text As String In {"Room Rent", "ROOM", "Nursing Charges", "Registration Fee", "REG"}
            Assert.Contains(text, html)
        Next
        AssertStored("4", "0", "1", "0", "2")
    End Sub

    <Fact>
    Public Sub SaveStoresTheOrdersAndListsThemAgain()
        Save("1", "5", "5", "5", "5", "5")
        ' "00" passes the integer cast and is listed back as "0", and the reply itself already
        ' re-renders the boxes with the saved values.
        Dim reply As String = Save("1", "2", "0", "3", "00", "0")
        Assert.Contains("ShowError('Info','Data Saved Successfully ');", reply)
        Assert.Contains("SetPagination();", reply)
        Assert.Matches("value=""3"" maxlength=""3"" name=""rptfixedhead\$ctl03\$txtpcnorder""", reply)
        AssertStored("2", "0", "3", "0", "0")
    End Sub

    <Fact>
    Public Sub DeclinedSaveStoresNothing()
        Save("1", "1", "2", "3", "4", "5")
        ' hidResult "0" declines the confirmation, so no info message appears, the pagination
        ' script is still sent and the orders 1 to 5 remain.
        Dim reply As String = Save("0", "9", "9", "9", "9", "9")
        Assert.DoesNotContain("ShowError('Info'", reply)
        Assert.Contains("SetPagination();", reply)
        AssertStored("1", "2", "3", "4", "5")
    End Sub

    <Fact>
    Public Sub FailedSaveKeepsTheStoredOrders()
        Save("1", "3", "0", "0", "7", "0")
        ' A full postback writes both scripts into one block, so each must end its statement.
        Dim reply As String = Post(False, "1", {"1", "", "2", "2", "2"})
        Assert.Contains("ShowError('Info','Failed to Save ');SetPagination();", reply)
        AssertStored("3", "0", "0", "7", "0")
    End Sub
End Class
