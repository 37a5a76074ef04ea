Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Public Class emr_laserhairremoval_aspx
    Inherits Global.EMR_LaserHairRemoval

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/EMR/LaserHairRemoval.aspx"
        If Not emr_laserhairremoval_aspx.__initialized Then
            emr_laserhairremoval_aspx.__stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/EMR/LaserHairRemoval.aspx"
            dependencies(1) = "~/EMR/LaserHairRemoval.aspx.vb"
            emr_laserhairremoval_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            emr_laserhairremoval_aspx.__initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As HtmlMeta
        Dim meta As HtmlMeta = New HtmlMeta()
        CType(meta, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
        meta.Content = "text/html; charset=utf-8"
        Return meta
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As HtmlTitle
        Dim title As HtmlTitle = New HtmlTitle()
        Dim parser As IParserAccessor = title
        parser.AddParsedSubObject(New LiteralControl("Laser Hair Removal"))
        Return title
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As HtmlLink
        Dim link As HtmlLink = New HtmlLink()
        link.Href = "../css/EMRStyle.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As HtmlLink
        Dim link As HtmlLink = New HtmlLink()
        link.Href = "../css/EMRPatientRecord.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As HtmlLink
        Dim link As HtmlLink = New HtmlLink()
        link.Href = "../CSS/NSStyle.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control8() As HtmlLink
        Dim link As HtmlLink = New HtmlLink()
        link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As HtmlLink
        Dim link As HtmlLink = New HtmlLink()
        link.Href = "../css/EMRPatientRecord.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control2() As HtmlHead
        Dim head As HtmlHead = New HtmlHead("head")
        Dim meta As HtmlMeta = Me.__BuildControl__control3()
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(meta)
        Dim title As HtmlTitle = Me.__BuildControl__control4()
        parser.AddParsedSubObject(title)
        Dim styleLink As HtmlLink = Me.__BuildControl__control5()
        parser.AddParsedSubObject(styleLink)
        Dim patientRecordLink As HtmlLink = Me.__BuildControl__control6()
        parser.AddParsedSubObject(patientRecordLink)
        Dim nsStyleLink As HtmlLink = Me.__BuildControl__control7()
        parser.AddParsedSubObject(nsStyleLink)
        Dim jqueryUiLink As HtmlLink = Me.__BuildControl__control8()
        parser.AddParsedSubObject(jqueryUiLink)
        Dim patientRecordLink2 As HtmlLink = Me.__BuildControl__control9()
        parser.AddParsedSubObject(patientRecordLink2)
        head.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
        Return head
    End Function

    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        parameterContainer.Controls(4).RenderControl(__w)
        parameterContainer.Controls(5).RenderControl(__w)
        parameterContainer.Controls(6).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 0, 4508, True)
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 4508, 3951, True)
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
        __w.Write("';" & vbCrLf & "                var VisitNo = '")
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
        __w.Write("';" & vbCrLf & "                var docode = '")
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("';" & vbCrLf & "                var url = ""../EMR/PreviousTreatment.aspx?Page=LaserHairRemoval&PT_NO="" + '")
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("pt_no")))
        __w.Write("' + ""&DoCode="" + '")
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("' + ""&opnkey="" + '")
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
        Me.WriteUTF8ResourceString(__w, 8459, 4128, True)
        __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Popup")))
        Me.WriteUTF8ResourceString(__w, 12587, 1403, True)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim manager As ScriptManager = New ScriptManager()
        Me.ScriptManager1 = manager
        manager.ID = "ScriptManager1"
        manager.ScriptMode = ScriptMode.Release
        Return manager
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Working...Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlupdateProgress1() As UpdateProgress
        Dim progress As UpdateProgress = New UpdateProgress()
        Me.updateProgress1 = progress
        progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
        progress.ID = "updateProgress1"
        Return progress
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtEarlierSession() As HtmlTextArea
        Dim textArea As HtmlTextArea = New HtmlTextArea()
        Me.txtEarlierSession = textArea
        textArea.TemplateControl = Me
        textArea.ID = "txtEarlierSession"
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 97%; height: 96px;")
        CType(textArea, IAttributeAccessor).SetAttribute("placeholder", "Any Earlier Session Taken")
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "400")
        Return textArea
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtLastSession() As HtmlTextArea
        Dim textArea As HtmlTextArea = New HtmlTextArea()
        Me.txtLastSession = textArea
        textArea.TemplateControl = Me
        textArea.ID = "txtLastSession"
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 97%; height: 96px;")
        CType(textArea, IAttributeAccessor).SetAttribute("placeholder", "Last Session Taken")
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "400")
        Return textArea
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtHOHerpesSimplex() As HtmlTextArea
        Dim textArea As HtmlTextArea = New HtmlTextArea()
        Me.txtHOHerpesSimplex = textArea
        textArea.TemplateControl = Me
        textArea.ID = "txtHOHerpesSimplex"
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 97%; height: 96px;")
        CType(textArea, IAttributeAccessor).SetAttribute("placeholder", "H/O Herpes Simplex")
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "400")
        Return textArea
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtHOEpilepsy() As HtmlTextArea
        Dim textArea As HtmlTextArea = New HtmlTextArea()
        Me.txtHOEpilepsy = textArea
        textArea.TemplateControl = Me
        textArea.ID = "txtHOEpilepsy"
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 97%; height: 96px;")
        CType(textArea, IAttributeAccessor).SetAttribute("placeholder", "H/O Epilepsy")
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "400")
        Return textArea
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtHOKeloidalTendency() As HtmlTextArea
        Dim textArea As HtmlTextArea = New HtmlTextArea()
        Me.txtHOKeloidalTendency = textArea
        textArea.TemplateControl = Me
        textArea.ID = "txtHOKeloidalTendency"
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 97%; height: 96px;")
        CType(textArea, IAttributeAccessor).SetAttribute("placeholder", "H/O Keloidal Tendency")
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "400")
        Return textArea
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "Y"
        item.Text = "Yes"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "N"
        item.Selected = True
        item.Text = "No"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control12(ByVal __ctrl As ListItemCollection)
        Dim yesItem As ListItem = Me.__BuildControl__control13()
        __ctrl.Add(yesItem)
        Dim noItem As ListItem = Me.__BuildControl__control14()
        __ctrl.Add(noItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRadPregnancy() As RadioButtonList
        Dim radio As RadioButtonList = New RadioButtonList()
        Me.RadPregnancy = radio
        radio.TemplateControl = Me
        radio.ApplyStyleSheetSkin(Me)
        radio.ID = "RadPregnancy"
        radio.RepeatDirection = RepeatDirection.Horizontal
        CType(radio, IAttributeAccessor).SetAttribute("Style", "width: 100%;")
        Me.__BuildControl__control12(radio.Items)
        Return radio
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "Y"
        item.Text = "Yes"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "N"
        item.Selected = True
        item.Text = "No"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control15(ByVal __ctrl As ListItemCollection)
        Dim yesItem As ListItem = Me.__BuildControl__control16()
        __ctrl.Add(yesItem)
        Dim noItem As ListItem = Me.__BuildControl__control17()
        __ctrl.Add(noItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRadBleedingAbnormality() As RadioButtonList
        Dim radio As RadioButtonList = New RadioButtonList()
        Me.RadBleedingAbnormality = radio
        radio.TemplateControl = Me
        radio.ApplyStyleSheetSkin(Me)
        radio.ID = "RadBleedingAbnormality"
        radio.RepeatDirection = RepeatDirection.Horizontal
        CType(radio, IAttributeAccessor).SetAttribute("Style", "width: 100%;")
        Me.__BuildControl__control15(radio.Items)
        Return radio
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "Y"
        item.Text = "Yes"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "N"
        item.Selected = True
        item.Text = "No"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control18(ByVal __ctrl As ListItemCollection)
        Dim yesItem As ListItem = Me.__BuildControl__control19()
        __ctrl.Add(yesItem)
        Dim noItem As ListItem = Me.__BuildControl__control20()
        __ctrl.Add(noItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRadPsoriasis() As RadioButtonList
        Dim radio As RadioButtonList = New RadioButtonList()
        Me.RadPsoriasis = radio
        radio.TemplateControl = Me
        radio.ApplyStyleSheetSkin(Me)
        radio.ID = "RadPsoriasis"
        radio.RepeatDirection = RepeatDirection.Horizontal
        CType(radio, IAttributeAccessor).SetAttribute("Style", "width: 100%;")
        Me.__BuildControl__control18(radio.Items)
        Return radio
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "S"
        item.Text = "Stable"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "U"
        item.Text = "UnStable"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "N"
        item.Selected = True
        item.Text = "None"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control21(ByVal __ctrl As ListItemCollection)
        Dim stableItem As ListItem = Me.__BuildControl__control22()
        __ctrl.Add(stableItem)
        Dim unstableItem As ListItem = Me.__BuildControl__control23()
        __ctrl.Add(unstableItem)
        Dim noneItem As ListItem = Me.__BuildControl__control24()
        __ctrl.Add(noneItem)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRadHODiabetes() As RadioButtonList
        Dim radio As RadioButtonList = New RadioButtonList()
        Me.RadHODiabetes = radio
        radio.TemplateControl = Me
        radio.ApplyStyleSheetSkin(Me)
        radio.ID = "RadHODiabetes"
        CType(radio, IAttributeAccessor).SetAttribute("Style", "width: 100%;")
        radio.RepeatDirection = RepeatDirection.Horizontal
        Me.__BuildControl__control21(radio.Items)
        Return radio
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control25(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13990, 1382, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                ")
        literal.SetStaticString(1, vbCrLf & "                                                                " & vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                ")
        literal.SetStaticString(2, vbCrLf & "                                                                ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control27
        Return literal
    End Function

    Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Me.Eval("itc_desc"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
        CType(input, IAttributeAccessor).SetAttribute("readonly", "")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 97%;" & vbCrLf & "                                                                    display: none;")
        input.ID = "txtmedicine"
        AddHandler input.DataBinding, AddressOf Me.__DataBinding__control28
        Return input
    End Function

    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("itc_desc"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiditcode"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control29
        Return hidden
    End Function

    Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("it_Code"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As CheckBox
        Dim check As CheckBox = New CheckBox()
        check.TemplateControl = Me
        check.ApplyStyleSheetSkin(Me)
        CType(check, IAttributeAccessor).SetAttribute("Style", "")
        check.ID = "chkmark"
        CType(check, IAttributeAccessor).SetAttribute("class", "chkClass")
        Return check
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control26(ByVal __ctrl As Control)
        Dim indexLiteral As DataBoundLiteralControl = Me.__BuildControl__control27()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(indexLiteral)
        Dim medicineText As HtmlInputText = Me.__BuildControl__control28()
        parser.AddParsedSubObject(medicineText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim itemCodeHidden As HtmlInputHidden = Me.__BuildControl__control29()
        parser.AddParsedSubObject(itemCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: center;"">" & vbCrLf & "                                                                "))
        Dim markCheck As CheckBox = Me.__BuildControl__control30()
        parser.AddParsedSubObject(markCheck)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control31(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </tbody> </table>" & vbCrLf & "                                                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrptmedication() As Repeater
        Dim medicationRepeater As Repeater = New Repeater()
        Me.rptmedication = medicationRepeater
        medicationRepeater.TemplateControl = Me
        medicationRepeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control25))
        medicationRepeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control26))
        medicationRepeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control31))
        medicationRepeater.ID = "rptmedication"
        Return medicationRepeater
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnEditMode() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnEditMode = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnEditMode"
        hidden.Value = ""
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control32(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15372, 2313, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control34() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td style=""width: 2%;"">" & vbCrLf & "                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control34
        Return literal
    End Function

    Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control35() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidSlno"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control35
        Return hidden
    End Function

    Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control36() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control36
        Return literal
    End Function

    Public Sub __DataBind__control36(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Me.Eval("TrDate"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control37() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
        CType(input, IAttributeAccessor).SetAttribute("readonly", "")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 97%;" & vbCrLf & "                                                        display: none;")
        input.ID = "txtdate"
        AddHandler input.DataBinding, AddressOf Me.__DataBinding__control37
        Return input
    End Function

    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("TrDate"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control38() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control38
        Return literal
    End Function

    Public Sub __DataBind__control38(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Me.Eval("Fluence"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control39() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
        CType(input, IAttributeAccessor).SetAttribute("readonly", "")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 97%;" & vbCrLf & "                                                        display: none;")
        input.ID = "txtfluence"
        AddHandler input.DataBinding, AddressOf Me.__DataBinding__control39
        Return input
    End Function

    Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("Fluence"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control40() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control40
        Return literal
    End Function

    Public Sub __DataBind__control40(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Me.Eval("PulseWidth"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control41() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
        CType(input, IAttributeAccessor).SetAttribute("readonly", "")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 97%;" & vbCrLf & "                                                        display: none;")
        input.ID = "txtpulsewidth"
        AddHandler input.DataBinding, AddressOf Me.__DataBinding__control41
        Return input
    End Function

    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("PulseWidth"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control42() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control42
        Return literal
    End Function

    Public Sub __DataBind__control42(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Me.Eval("Treatmentarea"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control43() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
        CType(input, IAttributeAccessor).SetAttribute("readonly", "")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 97%;" & vbCrLf & "                                                        display: none;")
        input.ID = "txttreatmentarea"
        AddHandler input.DataBinding, AddressOf Me.__DataBinding__control43
        Return input
    End Function

    Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("Treatmentarea"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control44() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidtreatmentcode"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control44
        Return hidden
    End Function

    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("TreatmentCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control45() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control45
        Return literal
    End Function

    Public Sub __DataBind__control45(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Me.Eval("SideEffect"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control46() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
        CType(input, IAttributeAccessor).SetAttribute("readonly", "")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 97%;" & vbCrLf & "                                                        display: none;")
        input.ID = "txtisdeeffect"
        AddHandler input.DataBinding, AddressOf Me.__DataBinding__control46
        Return input
    End Function

    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("SideEffect"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control47() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidsideeffect"
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control47
        Return hidden
    End Function

    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("SideEffectCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control48() As DataBoundLiteralControl
        Dim literal As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
        literal.SetStaticString(1, vbCrLf & "                                                    ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control48
        Return literal
    End Function

    Public Sub __DataBind__control48(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Me.Eval("Remark"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control49() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        CType(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
        CType(input, IAttributeAccessor).SetAttribute("readonly", "")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 97%;" & vbCrLf & "                                                        display: none;")
        input.ID = "txtremerks"
        AddHandler input.DataBinding, AddressOf Me.__DataBinding__control49
        Return input
    End Function

    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("Remark"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control50() As ImageButton
        Dim button As ImageButton = New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ImageButton1"
        button.ImageUrl = "../Img/Edit.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px;" & vbCrLf & "                                                        margin-top: 0px; height: 16px; margin-right: 5px;")
        button.CommandName = "EditRow"
        button.CssClass = "NewButton"
        button.ToolTip = "Edit Item"
        AddHandler button.DataBinding, AddressOf Me.__DataBinding__control50
        Return button
    End Function

    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control51() As ImageButton
        Dim button As ImageButton = New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "imgDelete"
        CType(button, IAttributeAccessor).SetAttribute("title", "Clear")
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px;" & vbCrLf & "                                                        cursor: pointer; margin-top: 0px; height: 16px; margin-right: 5px;")
        button.CssClass = "NewButton"
        button.ImageUrl = "../Img/Clear.png"
        button.ToolTip = "Delete Row"
        button.CommandName = "DeleteRow"
        AddHandler button.DataBinding, AddressOf Me.__DataBinding__control51
        Return button
    End Function

    Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control33(ByVal __ctrl As Control)
        Dim indexLiteral As DataBoundLiteralControl = Me.__BuildControl__control34()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(indexLiteral)
        Dim slnoHidden As HtmlInputHidden = Me.__BuildControl__control35()
        parser.AddParsedSubObject(slnoHidden)
        Dim dateLiteral As DataBoundLiteralControl = Me.__BuildControl__control36()
        parser.AddParsedSubObject(dateLiteral)
        Dim dateText As HtmlInputText = Me.__BuildControl__control37()
        parser.AddParsedSubObject(dateText)
        Dim fluenceLiteral As DataBoundLiteralControl = Me.__BuildControl__control38()
        parser.AddParsedSubObject(fluenceLiteral)
        Dim fluenceText As HtmlInputText = Me.__BuildControl__control39()
        parser.AddParsedSubObject(fluenceText)
        Dim pulseWidthLiteral As DataBoundLiteralControl = Me.__BuildControl__control40()
        parser.AddParsedSubObject(pulseWidthLiteral)
        Dim pulseWidthText As HtmlInputText = Me.__BuildControl__control41()
        parser.AddParsedSubObject(pulseWidthText)
        Dim treatmentAreaLiteral As DataBoundLiteralControl = Me.__BuildControl__control42()
        parser.AddParsedSubObject(treatmentAreaLiteral)
        Dim treatmentAreaText As HtmlInputText = Me.__BuildControl__control43()
        parser.AddParsedSubObject(treatmentAreaText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim treatmentCodeHidden As HtmlInputHidden = Me.__BuildControl__control44()
        parser.AddParsedSubObject(treatmentCodeHidden)
        Dim sideEffectLiteral As DataBoundLiteralControl = Me.__BuildControl__control45()
        parser.AddParsedSubObject(sideEffectLiteral)
        Dim sideEffectText As HtmlInputText = Me.__BuildControl__control46()
        parser.AddParsedSubObject(sideEffectText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim sideEffectHidden As HtmlInputHidden = Me.__BuildControl__control47()
        parser.AddParsedSubObject(sideEffectHidden)
        Dim remarkLiteral As DataBoundLiteralControl = Me.__BuildControl__control48()
        parser.AddParsedSubObject(remarkLiteral)
        Dim remarkText As HtmlInputText = Me.__BuildControl__control49()
        parser.AddParsedSubObject(remarkText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class='' style=""text-align: center;"">" & vbCrLf & "                                                    "))
        Dim editButton As ImageButton = Me.__BuildControl__control50()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class='' style=""text-align: center;"">" & vbCrLf & "                                                    "))
        Dim deleteButton As ImageButton = Me.__BuildControl__control51()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control53() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtdate"
        CType(input, IAttributeAccessor).SetAttribute("readonly", "")
        CType(input, IAttributeAccessor).SetAttribute("onclick", "javascript: NewCal('rpttreatment_txtdate', 'ddmmyyyy');")
        CType(input, IAttributeAccessor).SetAttribute("placeholder", "dd/MM/yyyy")
        CType(input, IAttributeAccessor).SetAttribute("class", " divDicEnable Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 82%")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control54() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtFluence"
        input.MaxLength = 3
        CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 80%;")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control55() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtpulsewidth"
        input.MaxLength = 3
        CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        CType(input, IAttributeAccessor).SetAttribute("class", " divDicEnable Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 80%;")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control56() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txttreatmentarea"
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 80%")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control57() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidtreatmentarea"
        hidden.Value = ""
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control58() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtsideeffects"
        CType(input, IAttributeAccessor).SetAttribute("class", " divDicEnable Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: left;")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control59() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidsideeffects"
        hidden.Value = ""
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control60() As HtmlInputText
        Dim input As HtmlInputText = New HtmlInputText()
        input.TemplateControl = Me
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtremarks"
        input.MaxLength = 390
        CType(input, IAttributeAccessor).SetAttribute("class", " divDicEnable Mandatory")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: left;")
        CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return input
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control61() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidSlno"
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control62() As ImageButton
        Dim button As ImageButton = New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/OK.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px; margin-top: 0px; height: 16px;" & vbCrLf & "                                                        margin-right: 5px;")
        button.CommandName = "AddRow"
        button.CssClass = "NewButton"
        button.ID = "imgAdd"
        button.ToolTip = "Add Item"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control63() As ImageButton
        Dim button As ImageButton = New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/Clear.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px; margin-top: 0px;" & vbCrLf & "                                                        height: 16px; margin-right: 5px;")
        button.CommandName = "Clear"
        button.CssClass = "NewButton"
        button.ID = "imgclear"
        button.ToolTip = "Clear"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control52(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17685, 396, True))
        Dim dateText As HtmlInputText = Me.__BuildControl__control53()
        parser.AddParsedSubObject(dateText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%;"">" & vbCrLf & "                                                    "))
        Dim fluenceText As HtmlInputText = Me.__BuildControl__control54()
        parser.AddParsedSubObject(fluenceText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%; text-align: left; padding-right: 2px;"">" & vbCrLf & "                                                    "))
        Dim pulseWidthText As HtmlInputText = Me.__BuildControl__control55()
        parser.AddParsedSubObject(pulseWidthText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 20%; text-align: left; padding-right: 2px;"">" & vbCrLf & "                                                    "))
        Dim treatmentAreaText As HtmlInputText = Me.__BuildControl__control56()
        parser.AddParsedSubObject(treatmentAreaText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim treatmentAreaHidden As HtmlInputHidden = Me.__BuildControl__control57()
        parser.AddParsedSubObject(treatmentAreaHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 20%; text-align: left; padding-right: 2px;"">" & vbCrLf & "                                                    "))
        Dim sideEffectsText As HtmlInputText = Me.__BuildControl__control58()
        parser.AddParsedSubObject(sideEffectsText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim sideEffectsHidden As HtmlInputHidden = Me.__BuildControl__control59()
        parser.AddParsedSubObject(sideEffectsHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 30%; text-align: left; padding-right: 2px;"">" & vbCrLf & "                                                    "))
        Dim remarksText As HtmlInputText = Me.__BuildControl__control60()
        parser.AddParsedSubObject(remarksText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class='' style=""width: 2%; text-align: center;"">" & vbCrLf & "                                                    "))
        Dim slnoHidden As HtmlInputHidden = Me.__BuildControl__control61()
        parser.AddParsedSubObject(slnoHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
        Dim addButton As ImageButton = Me.__BuildControl__control62()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td class='' style=""width: 2%; text-align: center;"">" & vbCrLf & "                                                    "))
        Dim clearButton As ImageButton = Me.__BuildControl__control63()
        parser.AddParsedSubObject(clearButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & "                                            </tbody> </table>" & vbCrLf & "                                        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrpttreatment() As Repeater
        Dim treatmentRepeater As Repeater = New Repeater()
        Me.rpttreatment = treatmentRepeater
        treatmentRepeater.TemplateControl = Me
        treatmentRepeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control32))
        treatmentRepeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control33))
        treatmentRepeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control52))
        treatmentRepeater.ID = "rpttreatment"
        Return treatmentRepeater
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivconfirmation() As HtmlGenericControl
        Dim confirmation As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divconfirmation = confirmation
        confirmation.TemplateControl = Me
        confirmation.ID = "divconfirmation"
        CType(confirmation, IAttributeAccessor).SetAttribute("title", "Confirmation")
        CType(confirmation, IAttributeAccessor).SetAttribute("style", "width: 20%;" & vbCrLf & "                    text-align: center; padding-top: 3%; padding-bottom: 2%; font-size: 12px; font-weight: bold;" & vbCrLf & "                    display: none;")
        Dim parser As IParserAccessor = confirmation
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return confirmation
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidSaveflag() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        Me.hidSaveflag = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidSaveflag"
        hidden.Value = "F"
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidOPNKey() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        Me.hidOPNKey = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidOPNKey"
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidStartOpnKey() As HtmlInputHidden
        Dim hidden As HtmlInputHidden = New HtmlInputHidden()
        Me.hidStartOpnKey = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidStartOpnKey"
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18081, 1913, True))
        Dim earlierSessionArea As HtmlTextArea = Me.__BuildControltxtEarlierSession()
        parser.AddParsedSubObject(earlierSessionArea)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19994, 429, True))
        Dim lastSessionArea As HtmlTextArea = Me.__BuildControltxtLastSession()
        parser.AddParsedSubObject(lastSessionArea)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20423, 864, True))
        Dim herpesSimplexArea As HtmlTextArea = Me.__BuildControltxtHOHerpesSimplex()
        parser.AddParsedSubObject(herpesSimplexArea)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21287, 423, True))
        Dim epilepsyArea As HtmlTextArea = Me.__BuildControltxtHOEpilepsy()
        parser.AddParsedSubObject(epilepsyArea)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21710, 868, True))
        Dim keloidalTendencyArea As HtmlTextArea = Me.__BuildControltxtHOKeloidalTendency()
        parser.AddParsedSubObject(keloidalTendencyArea)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22578, 816, True))
        Dim pregnancyList As RadioButtonList = Me.__BuildControlRadPregnancy()
        parser.AddParsedSubObject(pregnancyList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23394, 484, True))
        Dim bleedingList As RadioButtonList = Me.__BuildControlRadBleedingAbnormality()
        parser.AddParsedSubObject(bleedingList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23878, 473, True))
        Dim psoriasisList As RadioButtonList = Me.__BuildControlRadPsoriasis()
        parser.AddParsedSubObject(psoriasisList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24351, 476, True))
        Dim diabetesList As RadioButtonList = Me.__BuildControlRadHODiabetes()
        parser.AddParsedSubObject(diabetesList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24827, 829, True))
        Dim medicationRepeater As Repeater = Me.__BuildControlrptmedication()
        parser.AddParsedSubObject(medicationRepeater)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25656, 861, True))
        Dim editModeHidden As HtmlInputHidden = Me.__BuildControlhdnEditMode()
        parser.AddParsedSubObject(editModeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim treatmentRepeater As Repeater = Me.__BuildControlrpttreatment()
        parser.AddParsedSubObject(treatmentRepeater)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26517, 275, True))
        Dim confirmation As HtmlGenericControl = Me.__BuildControldivconfirmation()
        parser.AddParsedSubObject(confirmation)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim saveFlagHidden As HtmlInputHidden = Me.__BuildControlhidSaveflag()
        parser.AddParsedSubObject(saveFlagHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim opnKeyHidden As HtmlInputHidden = Me.__BuildControlhidOPNKey()
        parser.AddParsedSubObject(opnKeyHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim startOpnKeyHidden As HtmlInputHidden = Me.__BuildControlhidStartOpnKey()
        parser.AddParsedSubObject(startOpnKeyHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel2() As UpdatePanel
        Dim panel As UpdatePanel = New UpdatePanel()
        Me.UpdatePanel2 = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
        panel.ID = "UpdatePanel2"
        If TypeOf panel Is IAttributeAccessor Then CType(panel, IAttributeAccessor).SetAttribute("style", "height: 95%;")
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtSave() As Button
        Dim button As Button = New Button()
        Me.btSave = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "btSave"
        button.CssClass = "NewButton"
        button.Text = "Save [Alt+S]"
        CType(button, IAttributeAccessor).SetAttribute("Style", "min-width: 100px;" & vbCrLf & "                    height: 30px;")
        button.UseSubmitBehavior = False
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlBtnprevious() As Button
        Dim button As Button = New Button()
        Me.Btnprevious = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "Btnprevious"
        button.CssClass = "NewButton"
        button.Text = "Previous Treatment"
        CType(button, IAttributeAccessor).SetAttribute("Style", "min-width: 100px;height: 30px;")
        button.UseSubmitBehavior = False
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control64(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26792, 358, True))
        Dim saveButton As Button = Me.__BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim previousButton As Button = Me.__BuildControlBtnprevious()
        parser.AddParsedSubObject(previousButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlupdButtons() As UpdatePanel
        Dim panel As UpdatePanel = New UpdatePanel()
        Me.updButtons = panel
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control64))
        panel.ID = "updButtons"
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlPrevPregnancies() As HtmlForm
        Dim form As HtmlForm = New HtmlForm()
        Me.PrevPregnancies = form
        form.ID = "PrevPregnancies"
        CType(form, IAttributeAccessor).SetAttribute("style", "overflow-y: hidden;")
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim manager As ScriptManager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(manager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim progress As UpdateProgress = Me.__BuildControlupdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divLoadStatus"" class=""divLoadStatus"" style=""display: none; top: 40px"">" & vbCrLf & "        Refreshing...." & vbCrLf & "    </div>" & vbCrLf & "    "))
        Dim contentPanel As UpdatePanel = Me.__BuildControlUpdatePanel2()
        parser.AddParsedSubObject(contentPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divFooterTools"" class=""LGBorder LGShadow"" style=""position: fixed; bottom: -4px;" & vbCrLf & "        background-color: #f1f1f1; width: 100%; height: 48px; padding: 10px; text-align: right;box-sizing: border-box;"">" & vbCrLf & "        "))
        Dim buttonsPanel As UpdatePanel = Me.__BuildControlupdButtons()
        parser.AddParsedSubObject(buttonsPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As emr_laserhairremoval_aspx)
        __ctrl.EnableEventValidation = False
        Me.InitializeCulture()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        Dim head As HtmlHead = Me.__BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        Dim form As HtmlForm = Me.__BuildControlPrevPregnancies()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(emr_laserhairremoval_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(emr_laserhairremoval_aspx.__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1764338252
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
