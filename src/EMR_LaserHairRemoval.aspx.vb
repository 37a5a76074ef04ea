Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain


''' <summary>
''' Code-behind for a page that records laser hair removal details for one patient visit. The visit
''' is identified by the query values DoCode, Pt_No and VisitNo and the session value HoCode. The
''' first request loads the medication list, the saved history answers and the treatment rows.
''' Repeater commands then edit the treatment grid in memory, and btSave_Click gathers every control
''' into one LaserHairRemovalDto for DoctorBLL to store.
''' </summary>
Public Class EMR_LaserHairRemoval
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager
    Protected WithEvents updateProgress1 As System.Web.UI.UpdateProgress
    Protected WithEvents txtEarlierSession As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents txtLastSession As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents txtHOHerpesSimplex As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents txtHOEpilepsy As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents txtHOKeloidalTendency As System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents RadPregnancy As System.Web.UI.WebControls.RadioButtonList
    Protected WithEvents RadBleedingAbnormality As System.Web.UI.WebControls.RadioButtonList
    Protected WithEvents RadPsoriasis As System.Web.UI.WebControls.RadioButtonList
    Protected WithEvents RadHODiabetes As System.Web.UI.WebControls.RadioButtonList
    Protected WithEvents rptmedication As System.Web.UI.WebControls.Repeater
    ''' <summary>
    ''' Holds "E" while the footer entry row holds a copy of an existing treatment row loaded by
    ''' EditRow, so that the next AddRow overwrites that row instead of appending; AddRow resets it
    ''' to "0" once the overwrite happens.
    ''' </summary>
    Protected WithEvents hdnEditMode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents rpttreatment As System.Web.UI.WebControls.Repeater
    Protected WithEvents divconfirmation As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidSaveflag As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidOPNKey As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidStartOpnKey As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents UpdatePanel2 As System.Web.UI.UpdatePanel
    Protected WithEvents btSave As System.Web.UI.WebControls.Button
    Protected WithEvents Btnprevious As System.Web.UI.WebControls.Button
    Protected WithEvents updButtons As System.Web.UI.UpdatePanel
    Protected WithEvents PrevPregnancies As System.Web.UI.HtmlControls.HtmlForm

#Region " Properties "
    ''' <summary>
    ''' Typed view of the request's profile, cast to the default generated profile class.
    ''' </summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property
    ''' <summary>
    ''' Typed view of the running application object, cast to the site's global application class.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' On the first request this checks the session, fills the medication repeater, loads any saved
    ''' record and then applies the patient's sex; postbacks skip all of that and keep control state
    ''' instead.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim genFn As New GenFunction

        If Not IsPostBack Then
            Dim patient As PatientBLL = New PatientBLL
            genFn.CheckSession()
            FillMedication()

            LoadSavedData()
            '-----load patient info-------
            Dim dt As DataTable = patient.GetPatientById(Request("Pt_No"), "", "", "", "")
            If dt.Rows.Count > 0 Then
                ' Only a value of exactly "M" disables the pregnancy and bleeding lists; any other
                ' value, or no patient row, leaves them enabled. The saved values loaded earlier
                ' stay visible either way.
                If dt.Rows(0).Item("PTC_SEX") = "M" Then
                    RadPregnancy.Enabled = False
                    RadBleedingAbnormality.Enabled = False
                End If
            End If
        End If
        ' Registered on every request, postbacks included, so the summary area is resized again
        ' after each round trip; e.g. a window 800 high with a 100 high top block and a 50 high
        ' footer gives 800 - 25 - 150 = 625.
        genFn.RunScript(Me, "$('#SummaryDiv').css('height', $(window).height() - 25 - ($('#divPantientInfoTop').height() + $('#divFooterTools').height()));", True)
    End Sub

    ''' <summary>
    ''' Binds the doctor's medication list to rptmedication, then ticks each item's checkbox from
    ''' the medicine-taken rows saved for this patient, visit and hospital.
    ''' </summary>
    Sub FillMedication()
        Dim doctor As DoctorBLL = New DoctorBLL
        Dim dtLoadMed As DataTable
        Dim genFn As New GenFunction
        dtLoadMed = New DataTable()
        Try
            dtLoadMed = doctor.GetPrevMedication(Request("DoCode"))
            If dtLoadMed.Rows.Count > 0 Then
                rptmedication.DataSource = dtLoadMed
                rptmedication.DataBind()


                ' Saved choices are matched to repeater items by item code, so only medications
                ' that are both in the list and saved for the visit change state.
                Dim dt As DataTable = doctor.GetMedicineTaken(Request("DoCode"), Request("Pt_No"), Request("VisitNo"), Session("HoCode"), "")
                If dt.Rows.Count > 0 Then
                    ' A first row whose OPN_KEY is null means no saved record exists; leaving the
                    ' Try keeps every checkbox as the binding rendered it.
                    If dt.Columns.Contains("OPN_KEY") AndAlso IsDBNull(dt.Rows(0).Item("OPN_KEY")) Then
                        Exit Try
                    End If
                    ' Each saved row is compared with each repeater item; a "Y" in MED_TAKEN ticks
                    ' the box and any other value clears it. Items with no matching row are left
                    ' untouched.
                    For i As Integer = 0 To dt.Rows.Count - 1
                        For j As Integer = 0 To rptmedication.Items.Count - 1
                            If CType(rptmedication.Items(j).FindControl("hiditcode"), HtmlInputHidden).Value = dt.Rows(i).Item("it_code") Then
                                If dt.Rows(i).Item("MED_TAKEN") = "Y" Then
                                    CType(rptmedication.Items(j).FindControl("chkmark"), CheckBox).Checked = True
                                Else
                                    CType(rptmedication.Items(j).FindControl("chkmark"), CheckBox).Checked = False
                                End If
                            End If
                        Next
                    Next
                End If

            Else
                ' Binding an empty table makes the repeater render no items, so btSave_Click then
                ' sends an empty medication list.
                rptmedication.DataSource = New DataTable
                rptmedication.DataBind()
            End If

        Catch ex As Exception
            ' Errors are only logged; the page still renders with whatever had been bound before
            ' the failure.
            genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

#Region "Load saved details"
    ''' <summary>
    ''' Fills the history text areas and radio lists from the first laser detail row, then binds the
    ''' saved treatment rows to rpttreatment. When the laser query returns no rows at all, the
    ''' controls keep their markup defaults.
    ''' </summary>
    Sub LoadSavedData()
        Dim objDoctor As New DoctorBLL
        Dim genFn As New GenFunction
        Dim laserDt, treatmentDt As New DataTable

        Try
            laserDt = objDoctor.GetLaserTreatmentDetails(Request("DoCode"), Request("Pt_No"), Request("VisitNo"), Session("HoCode"), "")

            If laserDt.Rows.Count > 0 Then
                ' A null OPN_KEY in the first row marks an empty record, so every field is reset
                ' to blank text and "N".
                If laserDt.Columns.Contains("OPN_KEY") AndAlso IsDBNull(laserDt.Rows(0).Item("OPN_KEY")) Then
                    txtEarlierSession.Value = ""
                    txtLastSession.Value = ""
                    txtHOHerpesSimplex.Value = ""
                    txtHOEpilepsy.Value = ""
                    txtHOKeloidalTendency.Value = ""
                    ' Setting SelectedValue to a value that is not one of the list's items throws,
                    ' which lands in the catch below and also skips loading the treatment rows;
                    ' each list must therefore contain an "N" item.
                    RadPregnancy.SelectedValue = "N"
                    RadBleedingAbnormality.SelectedValue = "N"
                    RadPsoriasis.SelectedValue = "N"
                    RadHODiabetes.SelectedValue = "N"
                Else
                    If Not IsDBNull(laserDt.Rows(0).Item("EARLIER_SESSION")) Then
                        txtEarlierSession.Value = laserDt.Rows(0).Item("EARLIER_SESSION").ToString
                    Else
                        txtEarlierSession.Value = ""
                    End If
                    If Not IsDBNull(laserDt.Rows(0).Item("LAST_SESSION")) Then
                        txtLastSession.Value = laserDt.Rows(0).Item("LAST_SESSION").ToString
                    Else
                        txtLastSession.Value = ""
                    End If
                    If Not IsDBNull(laserDt.Rows(0).Item("HERPES_SIMPLEX")) Then
                        txtHOHerpesSimplex.Value = laserDt.Rows(0).Item("HERPES_SIMPLEX").ToString
                    Else
                        txtHOHerpesSimplex.Value = ""
                    End If
                    If Not IsDBNull(laserDt.Rows(0).Item("EPILEPSY")) Then
                        txtHOEpilepsy.Value = laserDt.Rows(0).Item("EPILEPSY").ToString
                    Else
                        txtHOEpilepsy.Value = ""
                    End If
                    If Not IsDBNull(laserDt.Rows(0).Item("KELOIDAL_TENDANCY")) Then
                        txtHOKeloidalTendency.Value = laserDt.Rows(0).Item("KELOIDAL_TENDANCY").ToString
                    Else
                        txtHOKeloidalTendency.Value = ""
                    End If
                    If Not IsDBNull(laserDt.Rows(0).Item("PREGNENT")) Then
                        RadPregnancy.SelectedValue = laserDt.Rows(0).Item("PREGNENT").ToString
                    Else
                        RadPregnancy.SelectedValue = "N"
                    End If
                    If Not IsDBNull(laserDt.Rows(0).Item("ABNORMAL_BLEEDING")) Then
                        RadBleedingAbnormality.SelectedValue = laserDt.Rows(0).Item("ABNORMAL_BLEEDING").ToString
                    Else
                        RadBleedingAbnormality.SelectedValue = "N"
                    End If
                    If Not IsDBNull(laserDt.Rows(0).Item("PSORIASIS")) Then
                        RadPsoriasis.SelectedValue = laserDt.Rows(0).Item("PSORIASIS").ToString
                    Else
                        RadPsoriasis.SelectedValue = "N"
                    End If
                    ' The stored diabetes flag is mapped to the list's own values: "Y" selects
                    ' "S", "N" selects "U", and anything else, or null, selects "N". btSave_Click
                    ' reverses this, so a stored "" loads as "N" and is saved back as "".
                    If Not IsDBNull(laserDt.Rows(0).Item("DIABETES")) Then
                        If laserDt.Rows(0).Item("DIABETES").ToString = "Y" Then
                            RadHODiabetes.SelectedValue = "S"
                        ElseIf laserDt.Rows(0).Item("DIABETES").ToString = "N" Then
                            RadHODiabetes.SelectedValue = "U"
                        Else
                            RadHODiabetes.SelectedValue = "N"
                        End If
                    Else
                        RadHODiabetes.SelectedValue = "N"
                    End If
                End If
            End If
            ' Runs only if the laser details loaded without an exception, because any throw above
            ' jumps straight to the catch.
            treatmentDt = objDoctor.GetTreatmentDetails(Request("DoCode"), Request("Pt_No"), Request("VisitNo"), Session("HoCode"), "")

            If treatmentDt.Rows.Count > 0 Then
                ' Same empty-record marker as above; an empty table is bound so that no stale rows
                ' stay on screen.
                If treatmentDt.Columns.Contains("OPN_KEY") AndAlso IsDBNull(treatmentDt.Rows(0).Item("OPN_KEY")) Then
                    rpttreatment.DataSource = New DataTable
                    rpttreatment.DataBind()
                    Exit Try
                End If
                rpttreatment.DataSource = treatmentDt
                rpttreatment.DataBind()
            Else
                rpttreatment.DataSource = New DataTable
                rpttreatment.DataBind()
            End If


        Catch ex As Exception
            genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Sends a script block to the browser through ScriptManager, so it also reaches the page on
    ''' partial postbacks. With addScriptTag the script is wrapped to run once the document is
    ''' ready.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' A block is not added again when its type and key are already registered, so the key
        ' joins the current time to the second with a Rnd value to keep several calls in one
        ' request apart.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
    End Sub

#Region "Repeater Events"

    ''' <summary>
    ''' Handles the treatment grid commands AddRow, DeleteRow, Clear and EditRow. The grid has no
    ''' stored source: each command rebuilds a DataTable from the values posted in the repeater
    ''' items, changes it and binds it again. The entry row lives in the footer, which is the
    ''' repeater's last child control.
    ''' </summary>
    Protected Sub rpttreatment_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rpttreatment.ItemCommand
        Dim genFn As New GenFunction
        Dim dtTreatmentDetails As DataTable
        Dim drTreatmentDetails As DataRow
        Dim existingRow As Integer
        Dim newSlNo As Integer
        Dim treatmentDate As DateTime
        Try
            dtTreatmentDetails = New DataTable
            existingRow = 0
            newSlNo = 0
            ' Columns are added without a type, so every value, Slno included, is held and
            ' compared as a string.
            dtTreatmentDetails.Columns.Add("Slno")
            dtTreatmentDetails.Columns.Add("TrDate")
            dtTreatmentDetails.Columns.Add("Fluence")
            dtTreatmentDetails.Columns.Add("PulseWidth")
            dtTreatmentDetails.Columns.Add("Treatmentarea")
            dtTreatmentDetails.Columns.Add("TreatmentCode")
            dtTreatmentDetails.Columns.Add("SideEffect")
            dtTreatmentDetails.Columns.Add("SideEffectCode")
            dtTreatmentDetails.Columns.Add("Remark")
            Select Case e.CommandName

                Case "AddRow"
                    Dim ctl As Control = rpttreatment.Controls(rpttreatment.Controls.Count - 1).Controls(0)
                    ' Fields are checked in screen order; the first blank one shows a warning,
                    ' takes the focus and stops the command, so at most one message appears per
                    ' click.
                    If CType(ctl.FindControl("txtdate"), HtmlInputText).Value.Trim.Length = 0 Then
                        genFn.RunScript(Me, "ShowError('Warning','Date cannot be blank');", True)
                        CType(ctl.FindControl("txtdate"), HtmlInputText).Focus()
                        Exit Try
                    ElseIf CType(ctl.FindControl("txtFluence"), HtmlInputText).Value.Trim.Length = 0 Then
                        genFn.RunScript(Me, "ShowError('Warning','Fluence cannot be blank');", True)
                        CType(ctl.FindControl("txtFluence"), HtmlInputText).Focus()
                        Exit Try
                    ElseIf CType(ctl.FindControl("txtpulsewidth"), HtmlInputText).Value.Trim.Length = 0 Then
                        genFn.RunScript(Me, "ShowError('Warning','Pulse Width cannot be blank');", True)
                        CType(ctl.FindControl("txtpulsewidth"), HtmlInputText).Focus()
                        Exit Try
                    ElseIf CType(ctl.FindControl("txttreatmentarea"), HtmlInputText).Value.Trim.Length = 0 Or CType(ctl.FindControl("hidtreatmentarea"), HtmlInputHidden).Value.Trim.Length = 0 Then
                        genFn.RunScript(Me, "ShowError('Warning','Select Treatment Area');", True)
                        CType(ctl.FindControl("txttreatmentarea"), HtmlInputText).Focus()
                        Exit Try
                    ElseIf CType(ctl.FindControl("txtsideeffects"), HtmlInputText).Value.Trim.Length = 0 Or CType(ctl.FindControl("hidsideeffects"), HtmlInputHidden).Value.Trim.Length = 0 Then
                        genFn.RunScript(Me, "ShowError('Warning','Select Side Effect');", True)
                        CType(ctl.FindControl("txtsideeffects"), HtmlInputText).Focus()
                        Exit Try
                    ElseIf CType(ctl.FindControl("txtremarks"), HtmlInputText).Value.Trim.Length = 0 Then
                        genFn.RunScript(Me, "ShowError('Warning','Remarks cannot be blank');", True)
                        CType(ctl.FindControl("txtremarks"), HtmlInputText).Focus()
                        Exit Try
                    ElseIf genFn.ConvertToDate(CType(ctl.FindControl("txtdate"), HtmlInputText).Value.Trim, treatmentDate, "dd/MM/yyyy") = False Then
                        Throw New Exception("Invalid date in Treatment Area")
                    End If

                    ctl = Nothing

                    With rpttreatment
                        dtTreatmentDetails.Clear()
                        ' Copies every displayed item into the table. newSlNo ends as the Slno of
                        ' the last item, not the largest one: items 1, 2 and 5 give 5, so a new
                        ' row becomes 6.
                        For i As Integer = 0 To .Items.Count - 1
                            drTreatmentDetails = dtTreatmentDetails.NewRow()
                            drTreatmentDetails("Slno") = CType(.Items(i).FindControl("hidSlno"), HtmlInputHidden).Value
                            drTreatmentDetails("TrDate") = CType(.Items(i).FindControl("txtdate"), HtmlInputText).Value
                            drTreatmentDetails("Fluence") = CType(.Items(i).FindControl("txtfluence"), HtmlInputText).Value
                            drTreatmentDetails("PulseWidth") = CType(.Items(i).FindControl("txtpulsewidth"), HtmlInputText).Value
                            drTreatmentDetails("Treatmentarea") = CType(.Items(i).FindControl("txttreatmentarea"), HtmlInputText).Value
                            drTreatmentDetails("TreatmentCode") = CType(.Items(i).FindControl("hidtreatmentcode"), HtmlInputHidden).Value
                            drTreatmentDetails("SideEffect") = CType(.Items(i).FindControl("txtisdeeffect"), HtmlInputText).Value
                            drTreatmentDetails("SideEffectCode") = CType(.Items(i).FindControl("hidsideeffect"), HtmlInputHidden).Value
                            drTreatmentDetails("Remark") = CType(.Items(i).FindControl("txtremerks"), HtmlInputText).Value

                            ' CInt needs each item's hidSlno to hold an integer; a value it cannot
                            ' convert throws and the command ends in the catch.
                            newSlNo = CInt(drTreatmentDetails("Slno"))
                            dtTreatmentDetails.Rows.Add(drTreatmentDetails)
                        Next
                    End With

                    Dim newCtl As Control = rpttreatment.Controls(rpttreatment.Controls.Count - 1).Controls(0)
                    drTreatmentDetails = dtTreatmentDetails.NewRow()
                    drTreatmentDetails("Slno") = newSlNo + 1
                    ' When the footer carries the Slno of a listed row and edit mode is "E", that
                    ' row is reused and overwritten in place. For example, editing row 2 puts "2"
                    ' in the footer, and saving replaces row 2 and keeps the row count. Any other
                    ' case appends a new row numbered newSlNo + 1.
                    If Not dtTreatmentDetails.Select("Slno='" & CType(newCtl.FindControl("hidSlno"), HtmlInputHidden).Value.Trim & "'").Count = 0 And hdnEditMode.Value = "E" Then
                        hdnEditMode.Value = "0"
                        existingRow = 1
                        drTreatmentDetails = dtTreatmentDetails.Select("Slno='" & CType(newCtl.FindControl("hidSlno"), HtmlInputHidden).Value.Trim & "'").FirstOrDefault
                    Else
                        drTreatmentDetails("Slno") = newSlNo + 1
                    End If
                    drTreatmentDetails("TrDate") = CType(newCtl.FindControl("txtdate"), HtmlInputText).Value
                    drTreatmentDetails("Fluence") = CType(newCtl.FindControl("txtFluence"), HtmlInputText).Value
                    drTreatmentDetails("PulseWidth") = CType(newCtl.FindControl("txtpulsewidth"), HtmlInputText).Value
                    drTreatmentDetails("Treatmentarea") = CType(newCtl.FindControl("txttreatmentarea"), HtmlInputText).Value
                    ' The footer's hidden code fields are named differently from the item fields,
                    ' and the table columns map one to the other; EditRow copies the values in the
                    ' reverse direction.
                    drTreatmentDetails("TreatmentCode") = CType(newCtl.FindControl("hidtreatmentarea"), HtmlInputHidden).Value
                    drTreatmentDetails("SideEffect") = CType(newCtl.FindControl("txtsideeffects"), HtmlInputText).Value
                    drTreatmentDetails("SideEffectCode") = CType(newCtl.FindControl("hidsideeffects"), HtmlInputHidden).Value
                    drTreatmentDetails("Remark") = CType(newCtl.FindControl("txtremarks"), HtmlInputText).Value
                    newSlNo = CInt(drTreatmentDetails("Slno"))
                    ' A reused row already belongs to the table, so only a newly created row is
                    ' added.
                    If Not existingRow = 1 Then
                        dtTreatmentDetails.Rows.Add(drTreatmentDetails)
                    End If

                    dtTreatmentDetails.AcceptChanges()
                    With rpttreatment
                        .DataSource = dtTreatmentDetails
                        ' Binding again recreates all items and the footer, so the entry fields
                        ' render from the template again.
                        .DataBind()
                    End With

                    ' Marks in view state that a row has been added during this page's lifetime.
                    ViewState("Added") = "Y"
                    ' The footer is looked up again after binding, because the earlier footer
                    ' controls were replaced.
                    CType(rpttreatment.Controls(rpttreatment.Controls.Count - 1).Controls(0).FindControl("txtdate"), HtmlInputText).Focus()

                    newCtl = Nothing
                ' Rebuilds the table without the item whose Slno equals the command argument. The
                ' rest keep their numbers: deleting 2 from 1, 2, 3 leaves 1 and 3, and the next
                ' add gets 4.
                Case "DeleteRow"
                    With rpttreatment
                        For i As Integer = 0 To .Items.Count - 1
                            If e.CommandArgument <> CType(.Items(i).FindControl("hidSlno"), HtmlInputHidden).Value Then
                                drTreatmentDetails = dtTreatmentDetails.NewRow()
                                drTreatmentDetails("Slno") = CType(.Items(i).FindControl("hidSlno"), HtmlInputHidden).Value
                                drTreatmentDetails("TrDate") = CType(.Items(i).FindControl("txtdate"), HtmlInputText).Value
                                drTreatmentDetails("Fluence") = CType(.Items(i).FindControl("txtfluence"), HtmlInputText).Value
                                drTreatmentDetails("PulseWidth") = CType(.Items(i).FindControl("txtpulsewidth"), HtmlInputText).Value
                                drTreatmentDetails("Treatmentarea") = CType(.Items(i).FindControl("txttreatmentarea"), HtmlInputText).Value
                                drTreatmentDetails("TreatmentCode") = CType(.Items(i).FindControl("hidtreatmentcode"), HtmlInputHidden).Value
                                drTreatmentDetails("SideEffect") = CType(.Items(i).FindControl("txtisdeeffect"), HtmlInputText).Value
                                drTreatmentDetails("SideEffectCode") = CType(.Items(i).FindControl("hidsideeffect"), HtmlInputHidden).Value
                                drTreatmentDetails("Remark") = CType(.Items(i).FindControl("txtremerks"), HtmlInputText).Value
                                dtTreatmentDetails.Rows.Add(drTreatmentDetails)
                            End If
                        Next
                        dtTreatmentDetails.AcceptChanges()
                        .DataSource = dtTreatmentDetails
                        .DataBind()
                    End With
                ' Empties the footer, hidSlno included, so a later AddRow finds no matching row
                ' and appends instead of overwriting.
                Case "Clear"
                    Dim ctl As Control = rpttreatment.Controls(rpttreatment.Controls.Count - 1).Controls(0)
                    CType(ctl.FindControl("hidSlno"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("txtdate"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("txtFluence"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("txtpulsewidth"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("txttreatmentarea"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("hidtreatmentarea"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("txtsideeffects"), HtmlInputText).Value = ""
                    CType(ctl.FindControl("hidsideeffects"), HtmlInputHidden).Value = ""
                    CType(ctl.FindControl("txtremarks"), HtmlInputText).Value = ""
                    ctl = Nothing
                ' Copies the chosen row into the footer, its Slno included, and sets edit mode.
                ' The row stays in the list until AddRow overwrites it.
                Case "EditRow"
                    hdnEditMode.Value = "E"
                    dtTreatmentDetails.Clear()

                    For i As Integer = 0 To rpttreatment.Items.Count - 1
                        If e.CommandArgument = CType(rpttreatment.Items(i).FindControl("hidSlno"), HtmlInputHidden).Value Then
                            Dim ctl As Control = rpttreatment.Controls(rpttreatment.Controls.Count - 1).Controls(0)
                            CType(ctl.FindControl("hidSlno"), HtmlInputHidden).Value = CType(rpttreatment.Items(i).FindControl("hidSlno"), HtmlInputHidden).Value
                            CType(ctl.FindControl("txtdate"), HtmlInputText).Value = CType(rpttreatment.Items(i).FindControl("txtdate"), HtmlInputText).Value
                            CType(ctl.FindControl("txtFluence"), HtmlInputText).Value = CType(rpttreatment.Items(i).FindControl("txtfluence"), HtmlInputText).Value
                            CType(ctl.FindControl("txtpulsewidth"), HtmlInputText).Value = CType(rpttreatment.Items(i).FindControl("txtpulsewidth"), HtmlInputText).Value
                            CType(ctl.FindControl("txttreatmentarea"), HtmlInputText).Value = CType(rpttreatment.Items(i).FindControl("txttreatmentarea"), HtmlInputText).Value
                            CType(ctl.FindControl("hidtreatmentarea"), HtmlInputHidden).Value = CType(rpttreatment.Items(i).FindControl("hidtreatmentcode"), HtmlInputHidden).Value
                            CType(ctl.FindControl("txtsideeffects"), HtmlInputText).Value = CType(rpttreatment.Items(i).FindControl("txtisdeeffect"), HtmlInputText).Value
                            CType(ctl.FindControl("hidsideeffects"), HtmlInputHidden).Value = CType(rpttreatment.Items(i).FindControl("hidsideeffect"), HtmlInputHidden).Value
                            CType(ctl.FindControl("txtremarks"), HtmlInputText).Value = CType(rpttreatment.Items(i).FindControl("txtremerks"), HtmlInputText).Value
                            ctl = Nothing
                        End If
                    Next
                    CType(rpttreatment.Controls(rpttreatment.Controls.Count - 1).Controls(0).FindControl("txtdate"), HtmlInputText).Focus()
            End Select
        Catch ex As Exception
            ' Any exception in a command shows one generic warning and is logged; the grid keeps
            ' the state it had before the click.
            genFn.RunScript(Me, "ShowError('Warning','Unable to add/update item');", True)
            genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

#End Region

#Region "Save Data"
    ''' <summary>
    ''' Builds one LaserHairRemovalDto from the radio lists, query values, session, text areas and
    ''' both repeaters, then passes it to DoctorBLL in a single call. Any exception while gathering
    ''' the data stops the save before that call, so nothing is sent.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSave.Click
        Dim laserHairRemovalDto As New LaserHairRemovalDto
        Dim doctorBLL As New DoctorBLL
        Dim genFn As New GenFunction
        Try
            laserHairRemovalDto.ipopstatus = Request("OPIP")
            '====================NORMAL INFO==========================================
            If RadPregnancy.SelectedValue <> "" AndAlso RadPregnancy.SelectedValue = "Y" Then
                laserHairRemovalDto.pregnancy = "Y"
            Else
                laserHairRemovalDto.pregnancy = "N"
            End If
            If RadBleedingAbnormality.SelectedValue <> "" AndAlso RadBleedingAbnormality.SelectedValue = "Y" Then
                laserHairRemovalDto.BleedingAbnormality = "Y"
            Else
                laserHairRemovalDto.BleedingAbnormality = "N"
            End If
            If RadPsoriasis.SelectedValue <> "" AndAlso RadPsoriasis.SelectedValue = "Y" Then
                laserHairRemovalDto.psoriasis = "Y"
            Else
                laserHairRemovalDto.psoriasis = "N"
            End If
            If RadPsoriasis.SelectedValue <> "" AndAlso RadPsoriasis.SelectedValue = "Y" Then
                laserHairRemovalDto.psoriasis = "Y"
            Else
                laserHairRemovalDto.psoriasis = "N"
            End If
            ' Reverses the load mapping: "S" becomes "Y", "U" becomes "N", and anything else
            ' becomes an empty string.
            If RadHODiabetes.SelectedValue = "S" Then
                laserHairRemovalDto.diabetes = "Y"
            ElseIf RadHODiabetes.SelectedValue = "U" Then
                laserHairRemovalDto.diabetes = "N"
            Else
                laserHairRemovalDto.diabetes = ""
            End If
            laserHairRemovalDto.ptno = Request("Pt_No")
            laserHairRemovalDto.docode = Request("DoCode")
            laserHairRemovalDto.visitno = Request("VisitNo")
            laserHairRemovalDto.mhcode = Me.Session("HoCode")
            ' VisitDate must come with the request and parse as dd/MM/yyyy; when it is missing,
            ' Trim throws and the catch reports a failed save.
            If genFn.ConvertToDate(Request("VisitDate").Trim, laserHairRemovalDto.visitdate, "dd/MM/yyyy") = False Then
                Throw New Exception("Invalid Visit Date")
            End If
            ' Single quotes are removed from the history text, so "patient's" is stored as
            ' "patients".
            laserHairRemovalDto.EarlierSession = txtEarlierSession.Value.Trim().Replace("'", "")
            laserHairRemovalDto.LastSession = txtLastSession.Value.Trim().Replace("'", "")
            laserHairRemovalDto.HerpesSimplex = txtHOHerpesSimplex.Value.Trim().Replace("'", "")
            laserHairRemovalDto.Epilepsy = txtHOEpilepsy.Value.Trim().Replace("'", "")
            laserHairRemovalDto.KeloidalTendency = txtHOKeloidalTendency.Value.Trim().Replace("'", "")
            laserHairRemovalDto.usercode = Me.Session("UserCode")
            '*************************************************************************************
            Dim medicationDetailsDto As MedicationDetails
            Dim treatmentDetailsDto As TreatmentDetails

            '=======================SAVE MEDICATION ===================================
            For Each detail As RepeaterItem In rptmedication.Items
                medicationDetailsDto = New MedicationDetails

                With medicationDetailsDto
                    .itcode = CType(detail.FindControl("hiditcode"), HtmlInputHidden).Value.Trim()
                    .meddesc = CType(detail.FindControl("txtmedicine"), HtmlInputText).Value.Trim()
                    .medmark = If(CType(detail.FindControl("chkmark"), CheckBox).Checked, "Y", "N")
                End With

                laserHairRemovalDto.ListMedication.Add(medicationDetailsDto)
            Next
            ' Each displayed treatment row becomes one TreatmentDetails; one bad date or code
            ' aborts the whole save.
            For Each detail As RepeaterItem In rpttreatment.Items
                treatmentDetailsDto = New TreatmentDetails
                With treatmentDetailsDto
                    .TrSlno = CInt(CType(detail.FindControl("hidSlno"), HtmlInputHidden).Value.Trim)
                    If genFn.ConvertToDate(CType(detail.FindControl("txtdate"), HtmlInputText).Value.Trim, .Trdate, "dd/MM/yyyy") = False Then
                        Throw New Exception("Invalid date in Treatment Area")
                    End If
                    ' Val reads only the leading number and CInt rounds it, so "12.6" gives 13, "9
                    ' J" gives 9 and "abc" gives 0, none of which throws.
                    .TrFluence = CInt(Val(CType(detail.FindControl("txtfluence"), HtmlInputText).Value.Trim))
                    .Pulse = CInt(Val(CType(detail.FindControl("txtpulsewidth"), HtmlInputText).Value.Trim))
                    ' The hidden codes are converted with CInt directly, so an empty or
                    ' non-numeric code throws and the save fails.
                    .Trcode = CInt(CType(detail.FindControl("hidtreatmentcode"), HtmlInputHidden).Value.Trim)
                    .teSideEffect = CInt(CType(detail.FindControl("hidsideeffect"), HtmlInputHidden).Value.Trim)
                    .Remarks = CType(detail.FindControl("txtremerks"), HtmlInputText).Value.Trim()
                End With
                laserHairRemovalDto.ListTreatment.Add(treatmentDetailsDto)
            Next
            ' The Boolean result alone picks the message; the page's own RunScript registers it
            ' without the document-ready wrapper.
            If doctorBLL.SaveLaserHairRemoval(laserHairRemovalDto) Then
                RunScript("ShowError('Info','Data Saved Successfully');", False)
            Else
                RunScript("ShowError('Error','Failed to save!.');", False)
            End If
        Catch ex As Exception
            ' Any exception while building or saving shows the same message as a false result from
            ' the save, and the details go only to the log.
            RunScript("ShowError('Error','Failed to save!.');", False)
            genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

End Class
