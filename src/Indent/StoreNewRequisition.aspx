<%@ Page AutoEventWireup="false" CodeFile="storenewrequisition.aspx.vb" Inherits="StoreNewRequisition"
    Language="vb" EnableEventValidation="false" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title>New Requisition</title>
    <meta name="viewport" content="width=device-width, initial-scale=1, maximum-scale=1" />
    <meta name="apple-mobile-web-app-capable" content="yes" />
    <meta name="Keywords" content="health care management software, hospital management software, medical billing software, hospital software" />
    <meta name="Description" content="health care management software is is used for management and control of patient billing, prescription capture and medical record" />
    <meta name="apple-mobile-web-app-status-bar-style" content="black-translucent" />
    <%--   CSS for this Aspx  --%>
    <link rel="stylesheet" type="text/css" media="screen" href="css/StoreRequisition.css?v=40" />
    <%--   CSS for Item Search control--Css for this control is renamed to Control Name  --%>
    <link rel="stylesheet" type="text/css" media="screen" href="CSS/ItemSearch.css?v=40" />
</head>
<body>
    <form id="StoreRequisition" runat="server">
        <div id="divErrorMessage">
        </div>
        <div id="div_userMsg" style="display: none">
            <div class="Clear">
            </div>
            <div id="MsgToUserText">
            </div>
        </div>
        <div id="ItemWiseSearch" runat="server"></div>
        <table>
            <tr>
                <td>
                    Medicine Type
                </td>
                <td>
                    :
                </td>
                <td>
                    <asp:DropDownList ID="ddlMedType" runat="server" AutoPostBack="True" CssClass="ddlstyle"
                        onclick="StoreDrugTypeChangedHandler()" onfocus="StoreDrugTypeFocusHandler()"
                        onblur="DrugTypeBlurHandler()">
                    </asp:DropDownList>
                </td>
            </tr>
            <tr>
                <td>
                    From Date
                </td>
                <td>
                    :
                </td>
                <td>
                    <input type="text" name="txtSaleFDate" id="txtSaleFDate" runat="server" size="11" maxlength="10"
                        onblur="FromDateBlurHandler()" onfocus="FromDateFocusHandler()" onchange="FdateChangeHandler()" />
                </td>
            </tr>
            <tr>
                <td>
                    To Date
                </td>
                <td>
                    :
                </td>
                <td>
                    <input type="text" name="txtSaleTDate" id="txtSaleTDate" runat="server" size="11" maxlength="10"
                        onblur="ToDateBlurHandler()" onfocus="ToDateFocusHandler()" onchange="TdateChangeHandler()" />
                </td>
            </tr>
            <tr>
                <td>
                    Days
                </td>
                <td>
                    :
                </td>
                <td>
                    <input type="text" name="txtDays" id="txtDays" runat="server" maxlength="2" size="2" value="0"
                        onblur="DaysBlurHandler()" onfocus="DaysFocusHandler()" onchange="DayChangeHandler()" />
                </td>
            </tr>
        </table>
    </div>
        <asp:ScriptManager ID="ScriptManager1" runat="server">
        </asp:ScriptManager>
        <asp:UpdateProgress ID="divLoadMessage" runat="server" AssociatedUpdatePanelID="UpdatePanel1"
            DisplayAfter="1">
            <ProgressTemplate>
                <div style="display: block;">
                    <img src="Images/loading_small.gif" alt="In Progress" style="float: left; padding-top: 7px;
                        margin-left: 8px;" />
                    <span class="text_help" style="display: block; margin-top: 10px; margin-left: 28px;
                        background-position: center;">Processing...</span>
                </div>
            </ProgressTemplate>
        </asp:UpdateProgress>
        <asp:UpdatePanel ID="UpdatePanel1" UpdateMode="Always" runat="server">
            <ContentTemplate>
                <div id="divMedList" style="height: 207px; overflow: auto;">
                    <div class="mainheading">
                        <div id="div3" class="cell colrowitem">
                            Drug Code
                        </div>
                        <div id="div4" class="cell col-vat">
                            VAT
                        </div>
                        <div id="div14" class="cell col-vat">
                            SalesTax
                        </div>
                    </div>
                    <div id="m_dvMedItemsList" class="med_itemcontainer">
                    </div>
                </div>
            </ContentTemplate>
        </asp:UpdatePanel>
        <%--  JQUERY JS--%>
        <script type="text/javascript" language="javascript" src="jquery/Jquery_opt.js?v=40"></script>
        <%--   JS  Standard JS control files   --%>
        <%--   JS InputControl  --%>
        <script type="text/javascript" language="javascript" src="JS/j.inputcontrol.js?v=40"></script>
        <%--   JS Template js   --%>
        <script type="text/javascript" language="javascript" src="JS/j.jtemplate.js?v=40"></script>
        <%--   JS AppToolTip   --%>
        <script type="text/javascript" language="javascript" src="JS/j.AppToolTip.js?v=40"></script>
        <%--    COMMON JS      --%>
        <script type="text/javascript" language="javascript" src="JS/Utilities.js?v=40"></script>
        <%--   JS Item Search control   --%>
        <script type="text/javascript" language="javascript" src="JS/j.ItemSearch.js?v=40"></script>
        <%--JS for this Aspx --%>
        <script type="text/javascript" language="javascript" src="JS/StoreRequisition.js?v=40"></script>
    </form>
</body>
</html>
