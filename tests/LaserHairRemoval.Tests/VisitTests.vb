' Opening a visit saved before, a male patient's page, and Save.
Public Class VisitTests
    ''' <summary>
    ''' Each case pairs a stored diabetes code with the radio value the page should show: "Y" shows
    ''' "S", "N" shows "U", and an empty code shows "N".
    ''' </summary>
    <Theory>
    <InlineData("Y", "S")>
    <InlineData("N", "U")>
    <InlineData("", "N")>
    Public Sub OpeningASavedVisitShowsItsFormMarksAndRowsInSerialOrder(diabetes As String, shown As String)
        Dim ptNo = NewPatient()
        Dim opnKey = Scalar("INSERT INTO laser_hair_removal (do_code, pt_no, visit_no, ho_code, visit_date, earlier_session, last_session, herpes_simplex, epilepsy, keloidal_tendancy, pregnent, abnormal_bleeding, psoriasis, diabetes) " &
                            "VALUES ('DERM', @p0, 'V1', 'H1', '2026-12-16', 'earlier', 'last', 'herpes', 'epilepsy', 'keloid', 'Y', 'Y', 'Y', @p1) RETURNING opn_key", ptNo, diabetes)
        Scalar("INSERT INTO laser_medicine (opn_key, it_code, med_taken) VALUES (@p0, 'M01', 'N'), (@p0, 'M02', 'Y')", opnKey)
        ' The rows go in with serial 2 before serial 1, so reading "first" then "second" back
        ' shows the page orders rows by tr_slno, not by insertion.
        Scalar("INSERT INTO laser_treatment (opn_key, tr_slno, tr_date, fluence, pulse_width, tr_code, se_code, remark) VALUES (@p0, 2, '2026-12-14', 22, 32, 5, 1, 'second'), (@p0, 1, '2026-12-01', 21, 31, 3, 2, 'first')", opnKey)
        Dim client = PageClient.Open(ptNo, "V1")
        Dim fields = client.Fields()
        Assert.Equal({"earlier", "last", "herpes", "epilepsy", "keloid"}, {"txtEarlierSession", "txtLastSession", "txtHOHerpesSimplex", "txtHOEpilepsy", "txtHOKeloidalTendency"}.Select(Function(f) fields(f)))
        Assert.Equal({"Y", "Y", "Y", shown}, {"RadPregnancy", "RadBleedingAbnormality", "RadPsoriasis", "RadHODiabetes"}.Select(Function(f) fields(f)))
        ' Only one checkbox field carries a value, so exactly one medication row renders checked,
        ' matching the single med_taken 'Y' row.
        Assert.Equal({"rptmedication$ctl02$chkmark"}, fields.Keys.Where(Function(k) k.EndsWith("$chkmark")))
        Assert.Equal({"first", "second"}, client.RowValues("txtremerks"))
        ' Stored dates come back as day/month/year, e.g. 2026-12-01 shows as 01/12/2026.
        Assert.Equal({"01/12/2026", "14/12/2026"}, client.RowValues("txtdate"))
        ' Codes are shown as names: tr_code 3 appears as "Full Face" and 5 as "Underarms".
        Assert.Equal({"Full Face", "Underarms"}, client.RowValues("txttreatmentarea"))
        ' se_code 2 appears as "Redness" and 1 as "None".
        Assert.Equal({"Redness", "None"}, client.RowValues("txtisdeeffect"))
        ' NewPatient() with no argument gives a patient whose pregnancy radio stays enabled.
        Assert.DoesNotMatch("id=""RadPregnancy_0""[^>]*disabled", client.Html)
    End Sub

    <Fact>
    Public Sub AMalePatientsPageHasPregnancyAndBleedingDisabled()
        Dim client = PageClient.Open(NewPatient("M"), "V1")
        Assert.Matches("id=""RadPregnancy_0""[^>]*disabled", client.Html)
        Assert.Matches("id=""RadBleedingAbnormality_0""[^>]*disabled", client.Html)
        ' Psoriasis is checked as a control: only the pregnancy and bleeding radios are disabled
        ' for a male patient.
        Assert.DoesNotMatch("id=""RadPsoriasis_0""[^>]*disabled", client.Html)
    End Sub

    ''' <summary>
    ''' Counts the rows of a child table that belong to any visit of the patient, joined through
    ''' opn_key; the table name is concatenated into the SQL.
    ''' </summary>
    Private Shared Function Count(table As String, ptNo As String) As Long
        Return CLng(Scalar("SELECT count(*) FROM " & table & " t JOIN laser_hair_removal l USING (opn_key) WHERE l.pt_no = @p0", ptNo))
    End Function

    <Fact>
    Public Sub SaveWritesTheFormMarksAndRowsAndASecondSaveReplacesThem()
        Dim ptNo = NewPatient()
        Dim client = PageClient.Open(ptNo, "V1")
        client.Click("imgAdd", TreatmentGridTests.Entry(client, "it's done"))
        ' Posted fields the test leaves out keep their defaults, which is why psoriasis reads N
        ' below.
        client.PostBack(New Dictionary(Of String, String) From {{"txtEarlierSession", "two sessions"}, {"RadPregnancy", "Y"}, {"RadHODiabetes", "U"}, {"rptmedication$ctl03$chkmark", "on"}}, eventTarget:="btSave")
        Assert.Contains("ShowError('Info','Data Saved Successfully')", client.Html)
        ' The posted diabetes "U" is stored as "N", the reverse of the display mapping in the
        ' theory above.
        Assert.Equal("two sessions|Y|N|N|U1|2026-12-16", Scalar("SELECT concat_ws('|', earlier_session, pregnent, psoriasis, diabetes, user_code, visit_date) FROM laser_hair_removal WHERE pt_no = @p0 AND ho_code = 'H1'", ptNo))
        ' Checking the row with control id ctl03 saves the medicine code M03 as taken.
        Assert.Equal("M03", Scalar("SELECT string_agg(it_code, ',') FROM laser_medicine JOIN laser_hair_removal USING (opn_key) WHERE pt_no = @p0 AND med_taken = 'Y'", ptNo))
        ' The remark keeps its apostrophe when stored.
        Assert.Equal("1|2026-12-10|20|30|2|2|it's done", Scalar("SELECT concat_ws('|', tr_slno, tr_date, fluence, pulse_width, tr_code, se_code, remark) FROM laser_treatment JOIN laser_hair_removal USING (opn_key) WHERE pt_no = @p0", ptNo))

        Dim reopened = PageClient.Open(ptNo, "V1")
        Assert.Equal("two sessions", reopened.Fields()("txtEarlierSession"))
        Assert.Equal("on", reopened.Fields()("rptmedication$ctl03$chkmark"))
        Assert.Equal({"10/12/2026"}, reopened.RowValues("txtdate"))
        reopened.PostBack(New Dictionary(Of String, String) From {{"txtEarlierSession", "three sessions"}}, eventTarget:="btSave")
        Assert.Contains("ShowError('Info','Data Saved Successfully')", reopened.Html)
        ' A single aggregated value shows the second save updated the one visit row instead of
        ' adding another.
        Assert.Equal("three sessions", Scalar("SELECT string_agg(earlier_session, ',') FROM laser_hair_removal WHERE pt_no = @p0", ptNo))
        ' Five medicine rows and one treatment row remain after both saves, so a save replaces the
        ' child rows rather than adding to them.
        Assert.Equal(5L, Count("laser_medicine", ptNo))
        Assert.Equal(1L, Count("laser_treatment", ptNo))
    End Sub
End Class
