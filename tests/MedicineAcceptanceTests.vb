Imports Npgsql
Imports Xunit

' Drives the Medicine Acceptance page as the started site serves it (start.sh), with rows put straight into its
' PostgreSQL database, which src/web.config names (it is this assembly's config file).
Public Class MedicineAcceptanceTests
    ''' <summary>
    ''' The tests need the site already started and listening at this address; nothing here starts
    ''' it.
    ''' </summary>
    Private Const Site As String = "http://localhost:8080"
    Private Const PagePath As String = "/Theatre/TheatreMedicineAcceptance.aspx"
    ''' <summary>
    ''' A fresh ten-character tag per test instance serves as hospital code, outlet code and
    ''' bill-number prefix, so one test's rows never show up in another test's page.
    ''' </summary>
    Private ReadOnly Tag As String = Guid.NewGuid().ToString("N").Substring(0, 10)
    ''' <summary>
    ''' The cookie container keeps the session cookie set at sign-in, so later postbacks run in the
    ''' same signed-in session.
    ''' </summary>
    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer()})

    Public Sub New()
        ' The second value, 3, is the decimal count the opening test expects in hdndecimalcount
        ' and the reason 7.25 is rendered as 7.250.
        Sql("INSERT INTO hospital VALUES (@p0, 3)", Tag)
    End Sub

    ''' <summary>
    ''' Values bind by position as p0, p1 and so on; each call opens its own connection, so every
    ''' statement stands alone, and only statements with a result or RETURNING give back a value.
    ''' </summary>
    Private Shared Function Sql(text As String, ParamArray values() As Object) As Object
        Using connection As New NpgsqlConnection(Configuration.ConfigurationManager.ConnectionStrings("Theatre").ConnectionString), cmd As New NpgsqlCommand(text, connection)
            connection.Open()
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' A bill with one medicine, delivered to the outlet; returns the delivery's serial.
    Private Shared Function AddDelivery(outlet As String, billNo As String, medicine As String, mrp As Decimal) As Integer
        ' The new bill's serial comes back through RETURNING and ties both the medicine row and
        ' the delivery to this bill.
        Dim bmcSlno = Sql("INSERT INTO bill (bm_no, bmd_date, store_name, pt_no, hoc_ptname) VALUES (@p0, now(), 'Main Store', 'P1', 'Test Patient') RETURNING bmc_slno", billNo)
        Sql("INSERT INTO bill_medicine (bmc_slno, itc_desc, mcc_alias, itc_batchno, itd_expdate, bdn_qty, itn_mrp) VALUES (@p0, @p1, 'TAB', 'BT1', '2030-01-31', 2, @p2)", bmcSlno, medicine, mrp)
        ' accepted_at is left unset, so the delivery counts as pending for the outlet.
        Return CInt(Sql("INSERT INTO delivery (bmc_slno, outlet_code, drd_date) VALUES (@p0, @p1, now()) RETURNING dr_slno", bmcSlno, outlet))
    End Function

    Private Async Function SignIn(outlet As String) As Task(Of String)
        ' The sign-in handler stores these values in the session and redirects, and the client
        ' follows the redirect, so the page's HTML is returned.
        Return Await Client.GetStringAsync(Site & "/Login.aspx?UserCode=NURSE1&HoCode=" & Tag & "&OutletCode=" & outlet)
    End Function

    ' The hidden fields of the rendered form, by name.
    Private Shared Function HiddenFields(html As String) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(html, "<input\b[^>]*>")
            Dim attrs = Regex.Matches(input.Value, "\b(\w+)=""([^""]*)""").Cast(Of Match)().ToDictionary(Function(m) m.Groups(1).Value, Function(m) Net.WebUtility.HtmlDecode(m.Groups(2).Value))
            ' Only named hidden inputs are kept, and one with no value attribute maps to an empty
            ' string.
            If attrs.ContainsKey("name") AndAlso attrs("type") = "hidden" Then fields(attrs("name")) = If(attrs.ContainsKey("value"), attrs("value"), "")
        Next
        Return fields
    End Function

    Private Async Function PostBack(html As String, ParamArray extra() As String) As Task(Of String)
        Dim fields = HiddenFields(html)
        ' The extra values come in name and value pairs, so their count must be even; a pair
        ' replaces a hidden field of the same name.
        For i = 0 To extra.Length - 1 Step 2
            fields(extra(i)) = extra(i + 1)
        Next
        ' Sending the hidden fields back with the form is what lets the page accept the request as
        ' its own postback.
        Dim response = Await Client.PostAsync(Site & PagePath, New FormUrlEncodedContent(fields))
        Return Await response.Content.ReadAsStringAsync()
    End Function

    Private Shared Function Names(html As String, control As String) As List(Of String)
        ' The full names of a repeated control are returned in rendered order, so index 0 is the
        ' first row.
        Return Regex.Matches(html, "name=""([^""]*\$" & control & ")""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    <Fact>
    Public Async Function OpeningListsTheOutletsPendingDeliveries() As Task
        AddDelivery(Tag, Tag & "-PEND", "Paracetamol", 1D)
        Dim accepted = AddDelivery(Tag, Tag & "-DONE", "Ibuprofen", 1D)
        ' This delivery is already accepted by someone else, and the third belongs to another
        ' outlet, so only the -PEND bill should be listed.
        Sql("UPDATE delivery SET accepted_by = 'OTHER', accepted_at = now() WHERE dr_slno = @p0", accepted)
        AddDelivery("X" & Tag, Tag & "-ELSE", "Cetirizine", 1D)

        Dim html = Await SignIn(Tag)

        Assert.Contains(Tag & "-PEND", html)
        Assert.DoesNotContain(Tag & "-DONE", html)
        Assert.DoesNotContain(Tag & "-ELSE", html)
        Assert.Equal("3", HiddenFields(html)("hdndecimalcount"))
        ' On opening, the page clicks the first row's view button itself.
        Assert.Contains("$('#RptMedAcept_btnViewDetails_0').click();", html)
        ' The page loads jQuery before its UI plugin, and the site serves it.
        Assert.InRange(html.IndexOf("../Script/jquery-1.7.1.min.js"), 0, html.IndexOf("../Script/jquery-ui-1.8.16.custom.min.js"))
        Assert.Contains("jQuery", Await Client.GetStringAsync(Site & "/Script/jquery-1.7.1.min.js"))
    End Function

    <Fact>
    Public Async Function ViewShowsTheBatchMedicinesAndMarksItsRow() As Task
        AddDelivery(Tag, Tag & "-B1", "Paracetamol", 12.5D)
        AddDelivery(Tag, Tag & "-B2", "Ibuprofen", 7.25D)
        Dim html = Await SignIn(Tag)

        ' Posting the second row's button name is how a submit button's click arrives, here for
        ' the -B2 bill.
        html = Await PostBack(html, Names(html, "btnViewDetails")(1), "")

        Assert.Contains("Ibuprofen", html)
        Assert.Contains("7.250", html)
        Assert.DoesNotContain("Paracetamol", html)
        ' Exactly one row should carry the marking colour, and it must be the row whose details
        ' were viewed.
        Dim marked = Regex.Matches(html, "<tr[^>]*background-color:#8c8c8c[^>]*>.*?</tr>", RegexOptions.Singleline)
        Assert.Equal(1, marked.Count)
        Assert.Contains(Tag & "-B2", marked(0).Value)
    End Function

    <Fact>
    Public Async Function SaveRecordsTickedDeliveriesAccepted() As Task
        Dim drSlno = AddDelivery(Tag, Tag & "-B1", "Paracetamol", 1D)
        Dim html = Await SignIn(Tag)

        ' Naming btnSave as the event target triggers the save, and "on" ticks the first row's
        ' checkbox.
        html = Await PostBack(html, "__EVENTTARGET", "btnSave", Names(html, "ChkConfirm")(0), "on")

        Assert.Contains("ShowError('Info','Data saved successfully ');", html)
        Assert.DoesNotContain(Tag & "-B1", html)
        ' The delivery must now be accepted by the signed-in user within the last minute.
        Assert.Equal("NURSE1", Sql("SELECT accepted_by FROM delivery WHERE dr_slno = @p0 AND accepted_at > now() - interval '1 minute'", drSlno))
    End Function

    <Fact>
    Public Async Function ErrorPaths() As Task
        ' Not signed in: sent to the sign-in.
        Dim response = Await New HttpClient().GetAsync(Site & PagePath)
        ' A client without cookies has no session, and it follows the redirect, so the final
        ' address is the sign-in page.
        Assert.Equal("/Login.aspx", response.RequestMessage.RequestUri.AbsolutePath)

        ' No outlet.
        Assert.Contains("ShowError('Warning','Select Outlet');", Await SignIn(""))

        ' Nothing ticked.
        Dim first = AddDelivery(Tag, Tag & "-B1", "Paracetamol", 1D)
        Dim second = AddDelivery(Tag, Tag & "-B2", "Ibuprofen", 1D)
        Dim html = Await SignIn(Tag)
        Assert.Contains("ShowError('Warning','No item found for save  ');", Await PostBack(html, "__EVENTTARGET", "btnSave"))

        ' One of the ticked deliveries was accepted meanwhile: nothing changes.
        Sql("UPDATE delivery SET accepted_by = 'OTHER', accepted_at = now() WHERE dr_slno = @p0", first)
        Dim boxes = Names(html, "ChkConfirm")
        ' The first delivery was accepted after the page rendered, so the update matches one row
        ' against two ids; the transaction is rolled back and the second stays pending.
        Assert.Contains("ShowError('Error','Error on save ');", Await PostBack(html, "__EVENTTARGET", "btnSave", boxes(0), "on", boxes(1), "on"))
        Assert.Equal("OTHER", Sql("SELECT accepted_by FROM delivery WHERE dr_slno = @p0", first))
        Assert.Equal(DBNull.Value, Sql("SELECT accepted_at FROM delivery WHERE dr_slno = @p0", second))
    End Function
End Class
