' Drives the started site over HTTP as a browser does: sign-in, GET, and postbacks that carry the form back.
Public Class PageClient
    Public Const Site As String = "http://127.0.0.1:8080"
    Private ReadOnly http As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    Public Property Url As String
    Public Property Html As String

    Public Shared Function PageUrl(ptNo As String, visitNo As String, Optional visitDate As String = "16/12/2026") As String
        Return Site & "/EMR/LaserHairRemoval.aspx?DoCode=DERM&Pt_No=" & ptNo & "&VisitNo=" & visitNo & "&VisitDate=" & visitDate & "&OPIP=O"
    End Function

    Public Function [Get](address As String) As String
        Return Read(http.GetAsync(address).Result)
    End Function

    Public Function SignIn(userCode As String, hoCode As String) As String
        Return Send(Site & "/Login.aspx", New Dictionary(Of String, String) From {{"UserCode", userCode}, {"HoCode", hoCode}})
    End Function

    ' Signs in as a user of hospital H1 and opens the visit.
    Public Shared Function Open(ptNo As String, visitNo As String, Optional visitDate As String = "16/12/2026") As PageClient
        Dim client As New PageClient
        client.SignIn("U1", "H1")
        client.Get(PageUrl(ptNo, visitNo, visitDate))
        Return client
    End Function

    ' The form's fields as the browser would post them (checked boxes and radios only, no buttons).
    Public Function Fields() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim a = Attributes(tag.Value)
            If Not a.ContainsKey("name") Then Continue For
            Dim type = If(a.ContainsKey("type"), a("type"), "text")
            If type = "image" OrElse type = "button" OrElse type = "submit" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Not a.ContainsKey("checked") Then Continue For
            result(a("name")) = If(a.ContainsKey("value"), a("value"), If(type = "checkbox", "on", ""))
        Next
        For Each area As Match In Regex.Matches(Html, "<textarea name=""([^""]+)""[^>]*>([\s\S]*?)</textarea>")
            result(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value).TrimStart(ControlChars.Cr, ControlChars.Lf)
        Next
        Return result
    End Function

    Public Shared Function Attributes(tag As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For Each a As Match In Regex.Matches(tag, "([\w-]+)(?:=""([^""]*)"")?")
            result(a.Groups(1).Value) = WebUtility.HtmlDecode(a.Groups(2).Value)
        Next
        Return result
    End Function

    ' The full name of the entry row's field (the last field whose name ends so).
    Public Function Footer(id As String) As String
        Return Regex.Matches(Html, "name=""([^""]*\$" & id & ")""").Cast(Of Match)().Last().Groups(1).Value
    End Function

    ' The values of a treatment-row field (txtremerks, hidtreatmentcode, ...) in row order.
    Public Function RowValues(id As String) As List(Of String)
        Dim entryRow = Footer("imgAdd").Replace("imgAdd", "")
        Return Fields().Where(Function(f) f.Key.StartsWith("rpttreatment$") AndAlso Not f.Key.StartsWith(entryRow) AndAlso f.Key.EndsWith("$" & id)).Select(Function(f) f.Value).ToList()
    End Function

    ' Posts the form back, changed by the given fields; an image button's name gets its click coordinates.
    Public Function PostBack(changes As Dictionary(Of String, String), Optional imageButton As String = Nothing, Optional eventTarget As String = "") As String
        Dim form = Fields()
        For Each change In changes
            form(change.Key) = change.Value
        Next
        form("__EVENTTARGET") = eventTarget
        If imageButton IsNot Nothing Then
            form(imageButton & ".x") = "5"
            form(imageButton & ".y") = "5"
        End If
        Return Send(Url, form)
    End Function

    ' Clicks an image button of the treatment grid: the entry row's (imgAdd, imgclear) or row N's (ImageButton1 edits, imgDelete deletes).
    Public Function Click(button As String, Optional changes As Dictionary(Of String, String) = Nothing, Optional row As Integer = 0) As String
        Dim name = If(row = 0, Footer(button), Regex.Matches(Html, "name=""(rpttreatment\$ctl\d+\$" & button & ")""")(row - 1).Groups(1).Value)
        Return PostBack(If(changes, New Dictionary(Of String, String)), name)
    End Function

    Private Function Send(address As String, form As Dictionary(Of String, String)) As String
        Dim body = String.Join("&", form.Select(Function(f) Web.HttpUtility.UrlEncode(f.Key) & "=" & Web.HttpUtility.UrlEncode(f.Value)))
        Return Read(http.PostAsync(address, New StringContent(body, Text.Encoding.UTF8, "application/x-www-form-urlencoded")).Result)
    End Function

    Private Function Read(response As HttpResponseMessage) As String
        Url = response.RequestMessage.RequestUri.ToString()
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function
End Class
