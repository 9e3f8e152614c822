<%@ Page Language="VB" AutoEventWireup="false" CodeBehind="InfertilitySummary.aspx.vb" Inherits="EMR_InfertilitySummary" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title>GYNECOLOGY SUMMARY</title>

    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />

    <link href="../css/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />

    <script src="../node_modules/jquery/dist/jquery.min.js" type="text/javascript"></script>
    <script src="../Js/Json.js" type="text/javascript"></script>

    <script type="text/javascript" language="javascript">
        var visitNo = 0;
        var PatNo = '<%=HttpUtility.JavaScriptStringEncode(Request("pt_no"))%>';

        function fnLoadNewSummary(opnkey) {
            $.getJSON("../AjaxRequest.aspx?ReqType=EMR-Infertility&Pt_No=" + PatNo + "&opnkey=" + opnkey, fnShowSummary);
        }

        function fnShowSummary(result) {
            $("#divDashboard").empty();
            $.each(result.Table, function (i, row) {
                $("#divDashboard").append($("<p/>").text(row.VISITDATE + " : " + row.SUMMARY));
            });
        }

        $(document).ready(function () {
       
            var Qstring = GetQueryString('OPNKey');
            var opnkey;
            if (Qstring != null) // GREEN BUTTON REDIRECTED OP SUMMARY
            {
                opnkey = Qstring;
            }
            else
            {
                opnkey = 0;
            }

            fnLoadNewSummary(opnkey);
            var visitNo;

            if (GetQueryString('visitno') == null || GetQueryString('visitno') == '') {
                visitNo = 0;
                $("#hidVisitNo").val('0');
            }
            else {
                $("#hidVisitNo").val('<%=HttpUtility.JavaScriptStringEncode(Request("visitno"))%>');
                visitNo = $("#hidVisitNo").val();
            }
           

            RequestUrl = "../AjaxRequest.aspx?ReqType=EMR-Infertility&Pt_No=" + '<%=HttpUtility.JavaScriptStringEncode(Request("pt_no"))%>' + "&opnkey=" + opnkey + "&DoCode=" + '<%=HttpUtility.JavaScriptStringEncode(Request("docode"))%>' + "&VisitDate=" + '<%=HttpUtility.JavaScriptStringEncode(Request("visitdate"))%>' + "&VisitNo=" + visitNo + "&EntryFrom=EMR";

            $.getJSON(RequestUrl, function (result) {
                if (result.Table.length > 0) {
                    $("#hidOpnKey").val(opnkey);
                    $("#hidDoCode").val(result.Table[0].DOCODE);

                }


            });

            var ptNo = '<%=HttpUtility.JavaScriptStringEncode(Request("pt_no"))%>';
            if (ptNo == null || ptNo == '' || ptNo == '0') {

            }
            else {
                $("#hidOpnKey").val('<%=HttpUtility.JavaScriptStringEncode(Request("visitno"))%>');
                var fromd = $("#txtFrom").val();
                var tod = $("#txtTo").val();
                RequestUrl = "../AjaxRequest.aspx?ReqType=EMR-Infertility&Pt_No=" + '<%=HttpUtility.JavaScriptStringEncode(Request("pt_no"))%>' + "&opnkey=" + opnkey + "&DoCode=" + '<%=HttpUtility.JavaScriptStringEncode(Request("docode"))%>' + "&VisitDate=" + '<%=HttpUtility.JavaScriptStringEncode(Request("visitdate"))%>' + "&VisitNo=" + '<%=HttpUtility.JavaScriptStringEncode(Request("visitno"))%>' + "&pt_no=" + '<%=HttpUtility.JavaScriptStringEncode(Request("pt_no"))%>' + "&opnkey=" + opnkey + "&DoCode=" + '<%=HttpUtility.JavaScriptStringEncode(Request("docode"))%>' + "&VisitDate=" + '<%=HttpUtility.JavaScriptStringEncode(Request("visitdate"))%>' + "&VisitNo=" + '<%=HttpUtility.JavaScriptStringEncode(Request("visitno"))%>' + "&FromD=" + fromd + "&ToD=" + tod + "&EntryFrom=DSEARCH";
            }

            RequestUrl = "../AjaxRequest.aspx?ReqType= GYNECOLOGYPREVIEW&opnkey=" + opnkey + '&Pt_No=' + '<%=HttpUtility.JavaScriptStringEncode(Request("docode"))%>' + '&VisitNo=' + '<%=HttpUtility.JavaScriptStringEncode(Request("VisitNo"))%>' + '&VisitDate=' + '<%=HttpUtility.JavaScriptStringEncode(Request("VisitDate"))%>' + '&VisitStatus=' + '<%=HttpUtility.JavaScriptStringEncode(Request("VisitStatus"))%>' + '&From=MED';

            $("#btNext").click(function () {
                var VisitNo = 0;
                if ($("#hidVisitNo").val() == null || $("#hidVisitNo").val() == '') {

                    VisitNo = 0;
                }
                else {
                    VisitNo = $("#hidVisitNo").val();
                }

                RequestUrl = "../AjaxRequest.aspx?ReqType=GYNEPATHISTORY&opnkey=" + opnkey + '&Pt_No=' + '<%=HttpUtility.JavaScriptStringEncode(Request("pt_no"))%>' + '&VisitNo=' + VisitNo + '&DoCode=' + '<%=HttpUtility.JavaScriptStringEncode(Request("DoCode"))%>';
                RequestUrl = RequestUrl + '&EntryFrom=' + '<%=HttpUtility.JavaScriptStringEncode(Request("EntryFrom"))%>' + '&pt_no=' + '<%=HttpUtility.JavaScriptStringEncode(Request("pt_no"))%>' + '&VisitNo=' + VisitNo + '&DoCode=' + '<%=HttpUtility.JavaScriptStringEncode(Request("DoCode"))%>';
                $.ajax({
                    type: "POST",
                    contentType: "json; charset=utf-8",
                    dataType: "json",

                    async: false,
                    cache: false,
                    success: function (response) {
                        var result = jQuery.parseJSON(response.d);
                        fnShowSummary(result);
                        
                    },
                    error: function OnError(XMLHttpRequest, textStatus, errorThrown) {
                        alert("Message:" + XMLHttpRequest.responseText + "\n textStatus:" + textStatus + "\n errorThrown:" + errorThrown);
                    },
                    url: ValidatePageUrl,
                    data: RequestUrl
                });

            });

            RequestUrl = "../AjaxRequest.aspx?ReqType=EMR-Infertility&Pt_No=" + '<%=HttpUtility.JavaScriptStringEncode(Request("pt_no"))%>' + "&opnkey=" + opnkey + "&DoCode=" + '<%=HttpUtility.JavaScriptStringEncode(Request("docode"))%>' + "&EntryFrom=DB";
            $.getJSON(RequestUrl, function (result) {
                if (result.Table.length > 0) {
                    $("#spnDate").html('<%=DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)%>');

                }
            });

            $.ajax({
                type: "POST",
                contentType: "json; charset=utf-8",
                dataType: "json",

                async: false,
                cache: false,
                success: function (response) {
                    var result = jQuery.parseJSON(response);
                    if (result.Table.length > 0) {
                        $("#hidOpnKey").val(result.Table[0].OPNKEY);
                        $("#hidDoCode").val(result.Table[0].DOCODE);
                    }
                    else {

                    }

                },
                error: function OnError(XMLHttpRequest, textStatus, errorThrown) {
                    alert("Message:" + XMLHttpRequest.responseText + "\n textStatus:" + textStatus + "\n errorThrown:" + errorThrown);
                },
                url: "../AjaxRequest.aspx?ReqType=EMR-PATIENTSUMNEXTRC&pt_no=" + PatNo + "&OpnKey=0  ",
                data: null
            });

        }); //End ready
    </script>
</head>
<body style="overflow:hidden;">
    <form id="form1" runat="server">
         
        <asp:ScriptManager runat="server" ID="ScriptManager1" />
        <!-- end of ajax control -->

        <div id="TransparentScreen" style="display: none;">
            &nbsp;
        </div>
        <div id="DivRightCloseButton" runat="server" style="position: absolute; top: 0px; right: 4px; width: 15px; height: 20px; border-bottom-color: white; border-bottom-width: 1px; background-color: rgb(211, 71, 27);" visible="false">
                <img src="../Img/whiteclose.png" id="btnDialogClose" runat="server" style="margin-left: -3px;" title="Close" />
            </div>
            <div id="topbar" runat="server" class="LeftRedBox" style="margin-top: -4px; position: relative;
            background-color: rgb(88, 88, 88);">
                 <div id="divTopBarList" style="float: left; cursor: pointer; white-space: nowrap;">
                <span id="capDate" style="color: #E0E0E0; font-weight: normal;">Date :</span><span style="padding-left: 5px; color: White;" id="spnDate" runat="server"></span> <span id="spnDocCaption" runat="server" style="color: #E0E0E0; font-weight: normal;">Doctor :</span><span style="padding-left: 5px; color: White;" id="spnDoctor" runat="server"></span>
                <span id="SpnHospitalHead" runat="server" style="font-size: 12px;color: #E0E0E0; font-weight: normal;">Hospital/Clinic:</span>
                <span style="padding-left: 5px; color: White; font-size: 12px;" id="SpnHospital" runat="server"></span>
            </div>
                <div id="btnVisitList" runat="server" style="float: left; cursor: pointer;">
                    <img src="../img/NewDownArrow.png" title="Select Date" class="NewButton" style="margin-left: 15px; top: 6px; padding: 2px; position: relative;" />
                </div>
                <div id="btNext" runat="server" style="float: left; cursor: pointer;">
                    <img src="../img/Right.png" title="Old Summary" class="NewButton" style="margin-left: 15px; top: 6px; padding: 2px; position: relative;" />
                    
                </div>
                <div id="divViewVisitDates" runat="server" class="LGShadow LGBorder" style="overflow-y: auto; position: absolute;
                    display: none;">
                </div>
                </div>
                <div id="divPeriod" runat="server" style="height: 30px; box-shadow: 1px 1px 1px 0px #d6d2d2;
                padding: 7px; font-size: 15px; box-sizing: border-box;">
                 <label style="vertical-align: super; float: left;">
                <label id="lblCapSearch">
                    Datewise Search</label><label id="lblsummaryon" runat="server"></label>&nbsp;<label id="lblFrom" runat="server" style="font-weight: bold;color: rgb(23, 133, 230);"></label>
                &nbsp;<label id="lblsummaryTo" runat="server"></label>&nbsp;<label id="lblTo" runat="server" style="font-weight: bold;color: rgb(23, 133, 230);"></label>
                    <input id="txtFrom" type="text" runat="server" style="width: 90px;" />
                    <input id="txtTo" type="text" runat="server" style="width: 90px;" />
                    </label>
                <input type="hidden" id="hidTreatmentFDate" runat="server" />
                <input type="hidden" id="hidTreatmentTDate" runat="server" />
                <input type="hidden" id="hidOpnKey" runat="server" />
                <input type="hidden" id="hidDoCode" runat="server" />
                <input type="hidden" id="hidVisitNo" runat="server" />
                <input type="hidden" id="hdnselectedopnkey" runat="server" />
            </div>
            
            <div id="divpatdetails" runat="server" style="margin-top: 37px;">
  
            </div>

             <div id="divContent" style="overflow-y:auto;margin-top: 4px;">
                <div id="divDashboard">
                </div>
            </div>

        
        </div>
        <!-- End Dashboard -->
    </form>
</body>
</html>
