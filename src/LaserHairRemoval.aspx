<%@ Page Language="VB" AutoEventWireup="false" CodeFile="LaserHairRemoval.aspx.vb" Inherits="EMR_LaserHairRemoval" EnableEventValidation="false" %>

<!DOCTYPE html>
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <meta http-equiv="Content-Type" content="text/html; charset=utf-8" />
    <title>Laser Hair Removal</title>
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/NSStyle.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <script src="../jqueryui/js/jquery.min.js"></script>
    <script src="../jqueryui/js/jquery-ui.min.js"></script>
    <script src="../js/EMRCommon.js"></script>
    <script>
        //Added for shortcuts
        document.onkeydown = function (e) {
            if (window.event.keyCode == 83 && (event.altKey)) {
                event.preventDefault();
                event.returnValue = false;
                document.getElementById('btSave').click();


            }
        }
        var DoCode = '<%= HttpUtility.JavaScriptStringEncode(Request("DoCode")) %>';
        var Pt_No = '<%= HttpUtility.JavaScriptStringEncode(Request("Pt_No")) %>';
                var VisitNo = '<%= HttpUtility.JavaScriptStringEncode(Request("VisitNo")) %>';
                var docode = '<%= HttpUtility.JavaScriptStringEncode(Request("DoCode")) %>';
                var url = "../EMR/PreviousTreatment.aspx?Page=LaserHairRemoval&PT_NO=" + '<%= HttpUtility.JavaScriptStringEncode(Request("pt_no")) %>' + "&DoCode=" + '<%= HttpUtility.JavaScriptStringEncode(Request("DoCode")) %>' + "&opnkey=" + '<%= HttpUtility.JavaScriptStringEncode(Request("VisitNo")) %>';
        var Popup = '<%= HttpUtility.JavaScriptStringEncode(Request("Popup")) %>';
    </script>
</head>
<body>
    <form id="PrevPregnancies" runat="server" style="overflow-y: hidden;">
    <asp:ScriptManager ID="ScriptManager1" runat="server" ScriptMode="Release" />
    <asp:UpdateProgress ID="updateProgress1" runat="server">
        <ProgressTemplate>
            <div class="divLoadStatus" style="top: 40px">
                Working...Please Wait...
            </div>
        </ProgressTemplate>
    </asp:UpdateProgress>
    <div id="divLoadStatus" class="divLoadStatus" style="display: none; top: 40px">
        Refreshing....
    </div>
    <asp:UpdatePanel ID="UpdatePanel2" runat="server" style="height: 95%;">
        <ContentTemplate>
            <div>
            <table class="style1" style="width: 100%; padding-left: 0px; overflow-y: scroll;">
                <tr style="background-color: white;">
                    <td style="width: 90%;">
                        <textarea id="txtEarlierSession" runat="server" style="width: 97%; height: 96px;"
                            placeholder="Any Earlier Session Taken" maxlength="400"></textarea>
                    </td>
                </tr>
                <tr style="background-color: white;">
                    <td style="width: 90%;">
                        <textarea id="txtLastSession" runat="server" style="width: 97%; height: 96px;"
                            placeholder="Last Session Taken" maxlength="400"></textarea>
                    </td>
                </tr>
                <tr style="background-color: white;">
                    <td style="width: 90%;">
                        <textarea id="txtHOHerpesSimplex" runat="server" style="width: 97%; height: 96px;"
                            placeholder="H/O Herpes Simplex" maxlength="400"></textarea>
                    </td>
                </tr>
                <tr style="background-color: white;">
                    <td style="width: 90%;">
                        <textarea id="txtHOEpilepsy" runat="server" style="width: 97%; height: 96px;"
                            placeholder="H/O Epilepsy" maxlength="400"></textarea>
                    </td>
                </tr>
                <tr style="background-color: white;">
                    <td style="width: 90%;">
                        <textarea id="txtHOKeloidalTendency" runat="server" style="width: 97%; height: 96px;"
                            placeholder="H/O Keloidal Tendency" maxlength="400"></textarea>
                    </td>
                </tr>
                <tr style="background-color: white;">
                    <td style="width: 90%;">
                        <asp:RadioButtonList ID="RadPregnancy" runat="server" RepeatDirection="Horizontal"
                            Style="width: 100%;">
                            <asp:ListItem Value="Y" Text="Yes"></asp:ListItem>
                            <asp:ListItem Value="N" Selected="True" Text="No"></asp:ListItem>
                        </asp:RadioButtonList>
                    </td>
                </tr>
                <tr style="background-color: white;">
                    <td style="width: 90%;">
                        <asp:RadioButtonList ID="RadBleedingAbnormality" runat="server" RepeatDirection="Horizontal"
                            Style="width: 100%;">
                            <asp:ListItem Value="Y" Text="Yes"></asp:ListItem>
                            <asp:ListItem Value="N" Selected="True" Text="No"></asp:ListItem>
                        </asp:RadioButtonList>
                    </td>
                </tr>
                <tr style="background-color: white;">
                    <td style="width: 90%;">
                        <asp:RadioButtonList ID="RadPsoriasis" runat="server" RepeatDirection="Horizontal"
                            Style="width: 100%;">
                            <asp:ListItem Value="Y" Text="Yes"></asp:ListItem>
                            <asp:ListItem Value="N" Selected="True" Text="No"></asp:ListItem>
                        </asp:RadioButtonList>
                    </td>
                </tr>
                <tr style="background-color: white;">
                    <td style="text-align: left; width: 90%;" colspan="2">
                        <asp:RadioButtonList ID="RadHODiabetes" runat="server" Style="width: 100%;" RepeatDirection="Horizontal">
                            <asp:ListItem Value="S" Text="Stable"></asp:ListItem>
                            <asp:ListItem Value="U" Text="UnStable"></asp:ListItem>
                            <asp:ListItem Value="N" Selected="True" Text="None"></asp:ListItem>
                        </asp:RadioButtonList>
                    </td>
                </tr>
                <tr>
                    <td colspan="2">
                    </td>
                </tr>
                <tr>
                    <td style="background-color: white;">
                        <table style="width: 100%; text-align: left; font-size: 11px; font-family: Verdana;">
                            <asp:Repeater ID="rptmedication" runat="server">
                                <HeaderTemplate>
                                    <thead>
                                        <tr>
                                            <td>
                                                Any Medication taken
                                            </td>
                                        </tr>
                                    </thead>
                                    <tbody>
                                    </tbody>
                                </HeaderTemplate>
                                <ItemTemplate>
                                    <tr>
                                        <td>
                                            <%# Convert.ToString(Container.ItemIndex + 1)%>
                                            
                                        </td>
                                        <td>
                                            <%# Convert.ToString(Eval("itc_desc"))%>
                                            <input type="text" runat="server" id="txtmedicine" class="input_allocate4" readonly style="width: 97%;
                                                                    display: none;" value='<%# Convert.ToString(Eval("itc_desc"))%>' />
                                            <input type="hidden" runat="server" id="hiditcode" value='<%# Convert.ToString(Eval("it_Code"))%>' />
                                        </td>
                                        <td style="text-align: center;">
                                            <asp:CheckBox Style="" ID="chkmark" runat="server" class="chkClass">
                                            </asp:CheckBox>
                                        </td>
                                    </tr>
                                </ItemTemplate>
                                <FooterTemplate>
                                    </tbody> </table>
                                </FooterTemplate>
                            </asp:Repeater>
                        </table>
                    </td>
                </tr>
                <tr>
                    <td>
                    </td>
                </tr>
                <tr>
                    <td>
                        <table style="width: 100%; text-align: center; font-size: 13px; font-family: Verdana;">
                            <input type="hidden" id="hdnEditMode" runat="server" value="" />
                            <asp:Repeater ID="rpttreatment" runat="server">
                                <HeaderTemplate>
                                </HeaderTemplate>
                                <ItemTemplate>
                                    <tr>
                                        <td style="width: 2%;">
                                            <%# Convert.ToString(Container.ItemIndex + 1)%>
                                            <input type="hidden" id="hidSlno" runat="server" value='<%# Convert.ToString(Container.ItemIndex + 1)%>' />
                                        </td>
                                        <td>
                                            <%# Convert.ToString(Eval("TrDate"))%>
                                            <input type="text" runat="server" id="txtdate" class="input_allocate4" readonly style="width: 97%;
                                                        display: none;" value='<%# Convert.ToString(Eval("TrDate"))%>' />
                                        </td>
                                        <td>
                                            <%# Convert.ToString(Eval("Fluence"))%>
                                            <input type="text" runat="server" id="txtfluence" class="input_allocate4" readonly style="width: 97%;
                                                        display: none;" value='<%# Convert.ToString(Eval("Fluence"))%>' />
                                        </td>
                                        <td>
                                            <%# Convert.ToString(Eval("PulseWidth"))%>
                                            <input type="text" runat="server" id="txtpulsewidth" class="input_allocate4" readonly style="width: 97%;
                                                        display: none;" value='<%# Convert.ToString(Eval("PulseWidth"))%>' />
                                        </td>
                                        <td>
                                            <%# Convert.ToString(Eval("Treatmentarea"))%>
                                            <input type="text" runat="server" id="txttreatmentarea" class="input_allocate4" readonly style="width: 97%;
                                                        display: none;" value='<%# Convert.ToString(Eval("Treatmentarea"))%>' />
                                            <input type="hidden" runat="server" id="hidtreatmentcode" value='<%# Convert.ToString(Eval("TreatmentCode"))%>' />
                                        </td>
                                        <td>
                                            <%# Convert.ToString(Eval("SideEffect"))%>
                                            <input type="text" runat="server" id="txtisdeeffect" class="input_allocate4" readonly style="width: 97%;
                                                        display: none;" value='<%# Convert.ToString(Eval("SideEffect"))%>' />
                                            <input type="hidden" runat="server" id="hidsideeffect" value='<%# Convert.ToString(Eval("SideEffectCode"))%>' />
                                        </td>
                                        <td>
                                            <%# Convert.ToString(Eval("Remark"))%>
                                            <input type="text" runat="server" id="txtremerks" class="input_allocate4" readonly style="width: 97%;
                                                        display: none;" value='<%# Convert.ToString(Eval("Remark"))%>' />
                                        </td>
                                        <td class='' style="text-align: center;">
                                            <asp:ImageButton ID="ImageButton1" runat="server" ImageUrl="../Img/Edit.png" Style="padding: 1px;
                                                        margin-top: 0px; height: 16px; margin-right: 5px;" CommandName="EditRow" CommandArgument='<%# Container.ItemIndex + 1 %>'
                                                CssClass="NewButton" ToolTip="Edit Item"></asp:ImageButton>
                                        </td>
                                        <td class='' style="text-align: center;">
                                            <asp:ImageButton ID="imgDelete" CommandArgument='<%# Container.ItemIndex + 1 %>'
                                                title="Clear" Style="padding: 1px;
                                                        cursor: pointer; margin-top: 0px; height: 16px; margin-right: 5px;" runat="server"
                                                CssClass="NewButton" ImageUrl="../Img/Clear.png" ToolTip="Delete Row"
                                                CommandName="DeleteRow"></asp:ImageButton>
                                        </td>
                                    </tr>
                                </ItemTemplate>
                                <FooterTemplate>
                                    <tr style="background-color: white;">
                                        <td style="width: 10%;">
                                        </td>
                                        <td>
                                            <input type="text" runat="server" id="txtdate" readonly onclick="javascript: NewCal('rpttreatment_txtdate', 'ddmmyyyy');"
                                                placeholder="dd/MM/yyyy" class=" divDicEnable Mandatory" style="width: 82%" autocomplete="off" />
                                                </td>
                                                <td style="width: 10%;">
                                                    <input type="text" runat="server" id="txtFluence" maxlength="3" onkeypress="return NumbersOnly(event);"
                                                        class="Mandatory" style="width: 80%;" autocomplete="off" />
                                                </td>
                                                <td style="width: 10%; text-align: left; padding-right: 2px;">
                                                    <input type="text" runat="server" id="txtpulsewidth" maxlength="3" onkeypress="return NumbersOnly(event);"
                                                        class=" divDicEnable Mandatory" style="width: 80%;" autocomplete="off" />
                                                </td>
                                                <td style="width: 20%; text-align: left; padding-right: 2px;">
                                                    <input type="text" runat="server" id="txttreatmentarea" class="Mandatory" style="width: 80%"
                                                        autocomplete="off" />
                                                    <input type="hidden" runat="server" id="hidtreatmentarea" value="" />
                                                </td>
                                                <td style="width: 20%; text-align: left; padding-right: 2px;">
                                                    <input type="text" runat="server" id="txtsideeffects" class=" divDicEnable Mandatory" style="width: 80%; text-align: left;"
                                                        autocomplete="off" />
                                                    <input type="hidden" runat="server" id="hidsideeffects" value="" />
                                                </td>
                                                <td style="width: 30%; text-align: left; padding-right: 2px;">
                                                    <input type="text" runat="server" id="txtremarks" maxlength="390" class=" divDicEnable Mandatory" style="width: 80%; text-align: left;"
                                                        autocomplete="off" />
                                                </td>
                                                <td class='' style="width: 2%; text-align: center;">
                                                    <input type="hidden" runat="server" id="hidSlno" />
                                                    <asp:ImageButton ImageUrl="../Img/OK.png" Style="padding: 1px; margin-top: 0px; height: 16px;
                                                        margin-right: 5px;" CommandName="AddRow" CssClass="NewButton" ID="imgAdd" ToolTip="Add Item" runat="server"></asp:ImageButton>
                                                </td>
                                                <td class='' style="width: 2%; text-align: center;">
                                                    <asp:ImageButton ImageUrl="../Img/Clear.png" Style="padding: 1px; margin-top: 0px;
                                                        height: 16px; margin-right: 5px;" CommandName="Clear" CssClass="NewButton" ID="imgclear" ToolTip="Clear"
                                                        runat="server"></asp:ImageButton>
                                                </td>
                                            </tr>
                                            </tbody> </table>
                                        </FooterTemplate>
                            </asp:Repeater>
                        </table>
                    </td>
                </tr>
            </table>
                <div id="divconfirmation" runat="server" title="Confirmation" style="width: 20%;
                    text-align: center; padding-top: 3%; padding-bottom: 2%; font-size: 12px; font-weight: bold;
                    display: none;">
                </div>
                <input type="hidden" id="hidSaveflag" runat="server" value="F" />
                <input type="hidden" id="hidOPNKey" runat="server" />
                <input type="hidden" id="hidStartOpnKey" runat="server" />
            </div>
        </ContentTemplate>
    </asp:UpdatePanel>
    <div id="divFooterTools" class="LGBorder LGShadow" style="position: fixed; bottom: -4px;
        background-color: #f1f1f1; width: 100%; height: 48px; padding: 10px; text-align: right;box-sizing: border-box;">
        <asp:UpdatePanel ID="updButtons" runat="server">
            <ContentTemplate>
                <asp:Button ID="btSave" runat="server" CssClass="NewButton" Text="Save [Alt+S]" Style="min-width: 100px;
                    height: 30px;" UseSubmitBehavior="False" />
                <asp:Button ID="Btnprevious" runat="server" CssClass="NewButton" Text="Previous Treatment"
                    Style="min-width: 100px;height: 30px;" UseSubmitBehavior="False" />
            </ContentTemplate>
        </asp:UpdatePanel>
    </div>
    </form>
</body>
</html>
