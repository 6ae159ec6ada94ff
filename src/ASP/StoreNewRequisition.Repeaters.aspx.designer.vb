Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class indent_storenewrequisition_aspx
    Inherits Global.StoreNewRequisition

    Private Sub __BuildControl__control56(ByVal ctrl As Control)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(116592, 293, True))
        Dim ctl57 As HtmlInputHidden = __BuildControl__control57()
        parser.AddParsedSubObject(ctl57)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl58 As HtmlInputHidden = __BuildControl__control58()
        parser.AddParsedSubObject(ctl58)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl59 As HtmlInputHidden = __BuildControl__control59()
        parser.AddParsedSubObject(ctl59)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl60 As HtmlInputHidden = __BuildControl__control60()
        parser.AddParsedSubObject(ctl60)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl61 As HtmlInputHidden = __BuildControl__control61()
        parser.AddParsedSubObject(ctl61)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl62 As HtmlInputHidden = __BuildControl__control62()
        parser.AddParsedSubObject(ctl62)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl63 As HtmlInputHidden = __BuildControl__control63()
        parser.AddParsedSubObject(ctl63)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl64 As HtmlInputHidden = __BuildControl__control64()
        parser.AddParsedSubObject(ctl64)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl65 As HtmlInputHidden = __BuildControl__control65()
        parser.AddParsedSubObject(ctl65)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            "))
        Dim ctl66 As HtmlInputText = __BuildControl__control66()
        parser.AddParsedSubObject(ctl66)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl67 As HtmlInputHidden = __BuildControl__control67()
        parser.AddParsedSubObject(ctl67)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            "))
        Dim ctl68 As HtmlInputText = __BuildControl__control68()
        parser.AddParsedSubObject(ctl68)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 25%;"" class=""MedName"">" & vbCrLf & "                                            "))
        Dim ctl69 As HtmlInputText = __BuildControl__control69()
        parser.AddParsedSubObject(ctl69)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl70 As HtmlInputHidden = __BuildControl__control70()
        parser.AddParsedSubObject(ctl70)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            "))
        Dim ctl71 As HtmlSelect = __BuildControl__control71()
        parser.AddParsedSubObject(ctl71)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl75 As HtmlInputHidden = __BuildControl__control75()
        parser.AddParsedSubObject(ctl75)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl76 As HtmlInputHidden = __BuildControl__control76()
        parser.AddParsedSubObject(ctl76)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                        <td class=""AdjusttdQty ""  style=""text-align: right; width: 7%;"">" & vbCrLf & "                                            "))
        Dim ctl77 As HtmlInputText = __BuildControl__control77()
        parser.AddParsedSubObject(ctl77)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: right; width: 11%;"">" & vbCrLf & "                                            "))
        Dim ctl78 As HtmlInputText = __BuildControl__control78()
        parser.AddParsedSubObject(ctl78)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%; text-align: right;"">" & vbCrLf & "                                            "))
        Dim ctl79 As HtmlInputText = __BuildControl__control79()
        parser.AddParsedSubObject(ctl79)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"" class=""Adjusttd"">" & vbCrLf & "                                            "))
        Dim ctl80 As HtmlInputText = __BuildControl__control80()
        parser.AddParsedSubObject(ctl80)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                        <td style=""text-align: right; width: 11%; display: none;"" class=""Reorder"">" & vbCrLf & "                                            "))
        Dim ctl81 As HtmlInputText = __BuildControl__control81()
        parser.AddParsedSubObject(ctl81)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: right; width: 10%; display: none;padding-right:2px"" class=""Reorder"">" & vbCrLf & "                                            "))
        Dim ctl82 As HtmlInputText = __BuildControl__control82()
        parser.AddParsedSubObject(ctl82)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: left; width: 9%;"">" & vbCrLf & "                                            "))
        Dim ctl83 As HtmlTextArea = __BuildControl__control83()
        parser.AddParsedSubObject(ctl83)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; padding-top: 8px; padding-left: 4px;"">" & vbCrLf & vbCrLf & "                                            "))
        Dim ctl84 As ImageButton = __BuildControl__control84()
        parser.AddParsedSubObject(ctl84)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim ctl85 As ImageButton = __BuildControl__control85()
        parser.AddParsedSubObject(ctl85)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    Private Function __BuildControlRptrStoreRequestTable() As Repeater
        Dim rptr As New Repeater()
        RptrStoreRequestTable = rptr
        rptr.TemplateControl = Me
        rptr.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control18))
        rptr.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control19))
        rptr.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control56))
        rptr.ID = "RptrStoreRequestTable"
        Return rptr
    End Function

    Private Sub __BuildControl__control86(ByVal ctrl As Control)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(116885, 2043, True))
    End Sub

    Private Function __BuildControl__control88() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td class='' style=""width: 5%;"">" & vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                           ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control88
        Return literal
    End Function

    Public Sub __DataBind__control88(ByVal sender As Object, ByVal e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    Private Function __BuildControl__control89() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidSlno"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control89
        Return hidden
    End Function

    Public Sub __DataBinding__control89(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(container.DataItem("StoreReqSlno"), CultureInfo.CurrentCulture)
    End Sub

    Private Function __BuildControl__control90() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(3, 2)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""display: none"">" & vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 15%;"">" & vbCrLf & "                                            ")
        literal.SetStaticString(2, vbCrLf & "                                            ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control90
        Return literal
    End Function

    Public Sub __DataBind__control90(ByVal sender As Object, ByVal e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(container.DataItem("StoreReqSlno"), CultureInfo.CurrentCulture))
        literal.SetDataBoundString(1, Convert.ToString(container.DataItem("SrNo"), CultureInfo.CurrentCulture))
    End Sub

    Private Function __BuildControl__control91() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnDocNo"
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control91
        Return hidden
    End Function

    Public Sub __DataBinding__control91(ByVal sender As Object, ByVal e As EventArgs)
        Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
        hidden.Value = Convert.ToString(container.DataItem("SrNo"), CultureInfo.CurrentCulture)
    End Sub

    Private Function __BuildControl__control92() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(7, 6)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 15%;"">" & vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 20%;"">" & vbCrLf & "                                            ")
        literal.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 20%;"">" & vbCrLf & "                                            ")
        literal.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 5%;"">" & vbCrLf & "                                            ")
        literal.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 15%;"">" & vbCrLf & "                                            ")
        literal.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""display: none"">" & vbCrLf & "                                            ")
        literal.SetStaticString(6, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 2.5%;"">" & vbCrLf & "                                            ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control92
        Return literal
    End Function

    Public Sub __DataBind__control92(ByVal sender As Object, ByVal e As EventArgs)
        Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
        literal.SetDataBoundString(0, Convert.ToString(New Global.Cylaza.Mediware.CAS.Core.GenFunction().GetDateString(CDate(container.DataItem("ReqDate")), "dd/MM/yyyy"), CultureInfo.CurrentCulture))
        literal.SetDataBoundString(1, Convert.ToString(StrConv(CStr(container.DataItem("ReqUser")), VbStrConv.ProperCase), CultureInfo.CurrentCulture))
        literal.SetDataBoundString(2, Convert.ToString(StrConv(CStr(IIf(container.DataItem("ReqTo") = "P", container.DataItem("PharmDesc"), container.DataItem("StoreDesc"))), VbStrConv.ProperCase), CultureInfo.CurrentCulture))
        literal.SetDataBoundString(3, Convert.ToString(IIf(container.DataItem("ReqPriprity") = "H", "<span class='Legend LGShadow Priority' title='High Priority Request' style='padding-top: 2px;padding-bottom: 2px;' ><b>High</b></span>", "<span class='Legend LGShadow LowPriority' title='Low Priority Request' style='height: 12px;    padding-top: 2px;padding-bottom: 2px;' ><b>Low</b></span>"), CultureInfo.CurrentCulture))
        literal.SetDataBoundString(4, Convert.ToString(IIf(container.DataItem("ReqCancel") = "Y", "<span class='Legend LGShadow Cancelled' title='Cancelled' style='height: 12px;    padding-top: 2px;padding-bottom: 2px;' ><b>Cancelled</b></span>", ""), CultureInfo.CurrentCulture))
        literal.SetDataBoundString(5, Convert.ToString(IIf(container.DataItem("ReqTo") = "P", "Pharmacy", "Store"), CultureInfo.CurrentCulture))
    End Sub

    Private Function __BuildControl__control93() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ImageUrl = "../Img/Edit.png"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px; width: 16px; height: 16px; margin-top: 0px;")
        button.CommandName = "EditRow"
        button.CssClass = "NewButton"
        button.ID = "ListingimgEdit"
        button.ToolTip = "Edit Request"
        AddHandler button.DataBinding, AddressOf __DataBinding__control93
        Return button
    End Function

    Public Sub __DataBinding__control93(ByVal sender As Object, ByVal e As EventArgs)
        Dim button As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(button.BindingContainer, RepeaterItem)
        button.CommandArgument = Convert.ToString(container.DataItem("StoreReqSlno"), CultureInfo.CurrentCulture)
        button.Visible = CBool(IIf(container.DataItem("ReqCancel") = "N", "true", "false"))
    End Sub

    Private Function __BuildControl__control94() As ImageButton
        Dim button As New ImageButton()
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "ListingimgDelete"
        CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px; width: 16px; height: 16px; margin-top: 0px;")
        button.CssClass = "NewButton"
        button.ImageUrl = "../Img/Clear.png"
        button.ToolTip = "Delete Request"
        button.CommandName = "DeleteRow"
        AddHandler button.DataBinding, AddressOf __DataBinding__control94
        Return button
    End Function

    Public Sub __DataBinding__control94(ByVal sender As Object, ByVal e As EventArgs)
        Dim button As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(button.BindingContainer, RepeaterItem)
        button.CommandArgument = Convert.ToString(container.DataItem("StoreReqSlno"), CultureInfo.CurrentCulture)
        button.Visible = CBool(IIf(container.DataItem("ReqCancel") = "N", "true", "false"))
    End Sub

    Private Sub __BuildControl__control87(ByVal ctrl As Control)
        Dim rowStart As DataBoundLiteralControl = __BuildControl__control88()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(rowStart)
        Dim hidSlno As HtmlInputHidden = __BuildControl__control89()
        parser.AddParsedSubObject(hidSlno)
        Dim slnoCells As DataBoundLiteralControl = __BuildControl__control90()
        parser.AddParsedSubObject(slnoCells)
        Dim hdnDocNo As HtmlInputHidden = __BuildControl__control91()
        parser.AddParsedSubObject(hdnDocNo)
        Dim detailCells As DataBoundLiteralControl = __BuildControl__control92()
        parser.AddParsedSubObject(detailCells)
        Dim editButton As ImageButton = __BuildControl__control93()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""width: 2.5%;"">" & vbCrLf & "                                            "))
        Dim deleteButton As ImageButton = __BuildControl__control94()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    Private Sub __BuildControl__control95(ByVal ctrl As Control)
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </tbody>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    Private Function __BuildControlRptrStoreReqHistory() As Repeater
        Dim rptr As New Repeater()
        RptrStoreReqHistory = rptr
        rptr.TemplateControl = Me
        rptr.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control86))
        rptr.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control87))
        rptr.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control95))
        rptr.ID = "RptrStoreReqHistory"
        Return rptr
    End Function

    Private Function __BuildControlIpStatusbar() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        IpStatusbar = div
        div.TemplateControl = Me
        div.ID = "IpStatusbar"
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(118928, 676, True))
        Return div
    End Function

    Private Function __BuildControldivAsset() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divAsset = div
        div.TemplateControl = Me
        div.ID = "divAsset"
        CType(div, IAttributeAccessor).SetAttribute("style", "position: fixed; bottom: 3px; width: 90px; color: black; padding: 10px; word-spacing: 0px; cursor: default;")
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <b>Asset Item <b><span title=""Asset Item"" class=""ItemType"" style=""cursor: default;"">A</span></b></b>" & vbCrLf & "                    "))
        Return div
    End Function
End Class
End Namespace
