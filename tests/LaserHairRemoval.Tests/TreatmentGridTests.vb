' The treatment grid's commands: AddRow, EditRow, DeleteRow and Clear.
Public Class TreatmentGridTests
    ' The entry row filled in, as a user does after picking an area (code 2, Chin) and a side effect (code 2, Redness).
    Friend Shared Function Entry(client As PageClient, remarks As String, Optional trDate As String = "10/12/2026") As Dictionary(Of String, String)
        ' Footer looks up the entry row's full field names in the current page, so this must be
        ' built from the page as it stands just before the click.
        Return New Dictionary(Of String, String) From {
            {client.Footer("txtdate"), trDate}, {client.Footer("txtFluence"), "20"}, {client.Footer("txtpulsewidth"), "30"},
            {client.Footer("txttreatmentarea"), "Chin"}, {client.Footer("hidtreatmentarea"), "2"},
            {client.Footer("txtsideeffects"), "Redness"}, {client.Footer("hidsideeffects"), "2"}, {client.Footer("txtremarks"), remarks}}
    End Function

    ' A new patient's page with a treatment row added for each remark.
    Private Shared Function PageWithRows(ParamArray remarks() As String) As PageClient
        Dim client = PageClient.Open(NewPatient(), "V1")
        For Each remark In remarks
            ' Each click posts back and replaces client.Html, so Entry is called again for each
            ' row to take the entry row's names from the fresh page.
            client.Click("imgAdd", Entry(client, remark))
        Next
        Return client
    End Function

    <Fact>
    Public Sub AddRowWithEveryFieldFilledAddsTheRowAndEmptiesTheEntryRow()
        Dim client = PageClient.Open(NewPatient(), "V1")
        client.Click("imgAdd", Entry(client, "first session"))
        ' Added rows use other field ids than the entry row (txtfluence, hidtreatmentcode,
        ' txtisdeeffect, txtremerks), and RowValues leaves the entry row out.
        Assert.Equal({"10/12/2026"}, client.RowValues("txtdate"))
        Assert.Equal({"20"}, client.RowValues("txtfluence"))
        Assert.Equal({"30"}, client.RowValues("txtpulsewidth"))
        Assert.Equal({"Chin"}, client.RowValues("txttreatmentarea"))
        Assert.Equal({"2"}, client.RowValues("hidtreatmentcode"))
        Assert.Equal({"Redness"}, client.RowValues("txtisdeeffect"))
        Assert.Equal({"2"}, client.RowValues("hidsideeffect"))
        Assert.Equal({"first session"}, client.RowValues("txtremerks"))
        Assert.Equal("", client.Fields()(client.Footer("txtremarks")))
    End Sub

    <Fact>
    Public Sub EditRowThenAddRowReplacesThatRowInPlace()
        Dim client = PageWithRows("first", "second")
        ' row:=1 clicks the first row's edit button, which loads that row back into the entry row,
        ' as the two checks below confirm.
        client.Click("ImageButton1", row:=1)
        Assert.Equal("first", client.Fields()(client.Footer("txtremarks")))
        Assert.Equal("2", client.Fields()(client.Footer("hidtreatmentarea")))
        ' Only the remarks change; the other entry fields keep the values loaded from row 1,
        ' because PostBack carries the whole form back.
        client.Click("imgAdd", New Dictionary(Of String, String) From {{client.Footer("txtremarks"), "first, edited"}})
        Assert.Equal({"first, edited", "second"}, client.RowValues("txtremerks"))
        ' hidSlno stays 1 and 2, so the edited row kept its place and serial number instead of
        ' being appended as a third row.
        Assert.Equal({"1", "2"}, client.RowValues("hidSlno"))
    End Sub

    <Fact>
    Public Sub DeleteRowRemovesThatRowAlone()
        Dim client = PageWithRows("first", "second", "third")
        ' row:=2 picks the second delete button in page order among the rows that have one.
        client.Click("imgDelete", row:=2)
        Assert.Equal({"first", "third"}, client.RowValues("txtremerks"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheEntryRow()
        Dim client = PageClient.Open(NewPatient(), "V1")
        ' The entry is filled and cleared in the same postback, so the check below covers every
        ' field the filling set.
        client.Click("imgclear", Entry(client, "not wanted"))
        Dim fields = client.Fields()
        For Each id In {"txtdate", "txtFluence", "txtpulsewidth", "txttreatmentarea", "hidtreatmentarea", "txtsideeffects", "hidsideeffects", "txtremarks"}
            Assert.Equal("", fields(client.Footer(id)))
        Next
        ' Clearing the entry row adds no treatment row.
        Assert.Empty(client.RowValues("txtremerks"))
    End Sub

    <Theory>
    <InlineData("txtdate", "Date cannot be blank")>
    <InlineData("txtFluence", "Fluence cannot be blank")>
    <InlineData("txtpulsewidth", "Pulse Width cannot be blank")>
    <InlineData("hidtreatmentarea", "Select Treatment Area")>
    <InlineData("hidsideeffects", "Select Side Effect")>
    <InlineData("txtremarks", "Remarks cannot be blank")>
    Public Sub ABlankFieldIsRefusedWithItsMessageAndAddsNothing(field As String, message As String)
        Dim client = PageClient.Open(NewPatient(), "V1")
        Dim entry = TreatmentGridTests.Entry(client, "first")
        ' Blanking one field of an otherwise complete entry tests that field's check alone; for
        ' the area and side effect only the hidden code is blanked while the visible name stays,
        ' so the code is what gets checked.
        entry(client.Footer(field)) = ""
        client.Click("imgAdd", entry)
        Assert.Contains("ShowError('Warning','" & message & "')", client.Html)
        Assert.Empty(client.RowValues("txtremerks"))
    End Sub

    <Fact>
    Public Sub AddRowWithADateNotInDayMonthYearAddsNoRow()
        Dim client = PageClient.Open(NewPatient(), "V1")
        ' A date in yyyy-MM-dd form gets the general message rather than a field message, and no
        ' row appears.
        client.Click("imgAdd", Entry(client, "first", "2026-12-10"))
        Assert.Contains("ShowError('Warning','Unable to add/update item')", client.Html)
        Assert.Empty(client.RowValues("txtremerks"))
    End Sub
End Class
