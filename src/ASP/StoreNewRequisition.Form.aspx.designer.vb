Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class indent_storenewrequisition_aspx
    Inherits Global.StoreNewRequisition

    <DebuggerNonUserCode()>
    Private Function __BuildControlStoreRequisition() As HtmlForm
        Dim form As HtmlForm = New HtmlForm()
        StoreRequisition = form
        form.ID = "StoreRequisition"
        Dim searchControl As HtmlGenericControl
        Dim medTypeList As DropDownList
        Dim fromDateBox As HtmlInputText, toDateBox As HtmlInputText, daysBox As HtmlInputText
        Dim manager As ScriptManager
        Dim progress As UpdateProgress
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf &
            "        <div id=""divErrorMessage"">" & vbCrLf &
            "        </div>" & vbCrLf &
            "        <div id=""div_userMsg"" style=""display: none"">" & vbCrLf &
            "            <div class=""Clear"">" & vbCrLf &
            "            </div>" & vbCrLf &
            "            <div id=""MsgToUserText"">" & vbCrLf &
            "            </div>" & vbCrLf &
            "        </div>" & vbCrLf &
            "        "))
        searchControl = __BuildControlItemWiseSearch()
        parser.AddParsedSubObject(searchControl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(127319, 841, True))
        medTypeList = __BuildControlddlMedType()
        parser.AddParsedSubObject(medTypeList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf &
            "                </td>" & vbCrLf &
            "            </tr>" & vbCrLf &
            "            <tr>" & vbCrLf &
            "                <td>" & vbCrLf &
            "                    From Date" & vbCrLf &
            "                </td>" & vbCrLf &
            "                <td>" & vbCrLf &
            "                    :" & vbCrLf &
            "                </td>" & vbCrLf &
            "                <td>" & vbCrLf &
            "                    "))
        fromDateBox = __BuildControltxtSaleFDate()
        parser.AddParsedSubObject(fromDateBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf &
            "                </td>" & vbCrLf &
            "            </tr>" & vbCrLf &
            "            <tr>" & vbCrLf &
            "                <td>" & vbCrLf &
            "                    To Date" & vbCrLf &
            "                </td>" & vbCrLf &
            "                <td>" & vbCrLf &
            "                    :" & vbCrLf &
            "                </td>" & vbCrLf &
            "                <td>" & vbCrLf &
            "                    "))
        toDateBox = __BuildControltxtSaleTDate()
        parser.AddParsedSubObject(toDateBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf &
            "                </td>" & vbCrLf &
            "            </tr>" & vbCrLf &
            "            <tr>" & vbCrLf &
            "                <td>" & vbCrLf &
            "                    Days" & vbCrLf &
            "                </td>" & vbCrLf &
            "                <td>" & vbCrLf &
            "                    :" & vbCrLf &
            "                </td>" & vbCrLf &
            "                <td>" & vbCrLf &
            "                    "))
        daysBox = __BuildControltxtDays()
        parser.AddParsedSubObject(daysBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf &
            "                </td>" & vbCrLf &
            "            </tr>" & vbCrLf &
            "        </table>" & vbCrLf &
            "    </div>" & vbCrLf &
            "        "))
        manager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(manager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        progress = __BuildControldivLoadMessage()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        panel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(128160, 2112, True))
        Return form
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal ctrl As indent_storenewrequisition_aspx)
        ctrl.EnableEventValidation = False
        InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf &
            "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf &
            "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = __BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        form = __BuildControlStoreRequisition()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1006549004
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
