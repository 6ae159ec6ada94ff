Option Explicit On


Namespace ASP
    Partial Public Class indent_storenewrequisition_aspx
        Inherits Global.StoreNewRequisition

        '''<summary>
        '''__BuildControl__control43 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control43() As Global.System.Web.UI.WebControls.ListItem

            Dim ctrl As Global.System.Web.UI.WebControls.ListItem

            ctrl = New Global.System.Web.UI.WebControls.ListItem

            ctrl.Value = "N"

            ctrl.Text = "No."

            Return ctrl
        End Function

        '''<summary>
        '''__BuildControl__control44 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control44() As Global.System.Web.UI.WebControls.ListItem

            Dim ctrl As Global.System.Web.UI.WebControls.ListItem

            ctrl = New Global.System.Web.UI.WebControls.ListItem

            ctrl.Value = "S"

            ctrl.Text = "Pack"

            Return ctrl
        End Function

        '''<summary>
        '''__BuildControl__control45 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control45() As Global.System.Web.UI.WebControls.ListItem

            Dim ctrl As Global.System.Web.UI.WebControls.ListItem

            ctrl = New Global.System.Web.UI.WebControls.ListItem

            ctrl.Value = "B"

            ctrl.Text = "Box"

            Return ctrl
        End Function

        '''<summary>
        '''__BuildControl__control42 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control42() As Global.System.Web.UI.HtmlControls.HtmlSelect

            Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlSelect

            ctrl = New Global.System.Web.UI.HtmlControls.HtmlSelect

            ctrl.TemplateControl = Me

            ctrl.ID = "Sel_Unit"

            ctrl.Attributes.Add("class", "jumpFocusToNext input_allocate  Mandatory SelectUnit")

            ctrl.Attributes.Add("style", "width:5em; height: 22px; font-size: 12px;")

            Dim __ctrl As Global.System.Web.UI.WebControls.ListItem

            __ctrl = Me.__BuildControl__control43()

            Dim __parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)

            __parser.AddParsedSubObject(__ctrl)

            __ctrl = Me.__BuildControl__control44()

            __parser.AddParsedSubObject(__ctrl)

            __ctrl = Me.__BuildControl__control45()

            __parser.AddParsedSubObject(__ctrl)

            Return ctrl
        End Function

        '''<summary>
        '''__BuildControl__control46 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control46() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

            Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

            ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

            ctrl.TemplateControl = Me

            ctrl.Attributes.Add("type", "hidden")

            ctrl.ID = "hdnMedUnit"

            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control46

            Return ctrl
        End Function

        Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As Global.System.Web.UI.WebControls.RepeaterItem

            Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

            target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)

            Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

            target.Value = Global.System.Convert.ToString(Container.DataItem("Unit"), Global.System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControl__control47 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control47() As Global.System.Web.UI.HtmlControls.HtmlInputHidden

            Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

            ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden

            ctrl.TemplateControl = Me

            ctrl.Attributes.Add("type", "hidden")

            ctrl.ID = "hdnMedUnitQty"

            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control47

            Return ctrl
        End Function

        Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As Global.System.Web.UI.WebControls.RepeaterItem

            Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden

            target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)

            Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

            target.Value = Global.System.Convert.ToString(FormatNumber(CDec(If(Not IsDBNull(Container.DataItem("UnitQty")), Container.DataItem("UnitQty"), 0)), 0, , , TriState.False), Global.System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControl__control48 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control48() As Global.System.Web.UI.DataBoundLiteralControl

            Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

            ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

            ctrl.TemplateControl = Me

            ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <td class=""AdjusttdQty"" style=""text-align: right; width: 7%;"" title='")

            ctrl.SetStaticString(1, "' >" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")

            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control48

            Return ctrl
        End Function

        Public Sub __DataBind__control48(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As Global.System.Web.UI.WebControls.RepeaterItem

            Dim target As Global.System.Web.UI.DataBoundLiteralControl

            target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)

            Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

            target.SetDataBoundString(0, Global.System.Convert.ToString(FormatNumber(CDec(If(Container.DataItem("REOQTY") = 0, Container.DataItem("Qty"), Container.DataItem("REOQTY"))), 0, , , TriState.False), Global.System.Globalization.CultureInfo.CurrentCulture))

        End Sub

        '''<summary>
        '''__BuildControl__control49 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control49() As Global.System.Web.UI.HtmlControls.HtmlInputText

            Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText

            ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText

            ctrl.TemplateControl = Me

            ctrl.Attributes.Add("type", "text")

            ctrl.ID = "txt_Qty"

            ctrl.Attributes.Add("class", "Mandatory jumpFocusToNext ")

            ctrl.Attributes.Add("autocomplete", "off")

            ctrl.MaxLength = 5

            ctrl.Attributes.Add("style", "width: 86%; text-align: right;")

            ctrl.Attributes.Add("tabindex", "10")

            ctrl.Attributes.Add("onkeypress", "return NumOnly(event)")

            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control49

            Return ctrl
        End Function

        Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As Global.System.Web.UI.WebControls.RepeaterItem

            Dim target As Global.System.Web.UI.HtmlControls.HtmlInputText

            target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputText)

            Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

            target.Value = Global.System.Convert.ToString(FormatNumber(CDec(If(Container.DataItem("REOQTY") = 0, Container.DataItem("Qty"), Container.DataItem("REOQTY"))), 0, , , TriState.False), Global.System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControl__control50 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control50() As Global.System.Web.UI.DataBoundLiteralControl

            Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

            ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

            ctrl.TemplateControl = Me

            ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                               " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <td style=""text-align: right; width: 11%;"" title='")

            ctrl.SetStaticString(1, "'>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")

            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control50

            Return ctrl
        End Function

        Public Sub __DataBind__control50(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As Global.System.Web.UI.WebControls.RepeaterItem

            Dim target As Global.System.Web.UI.DataBoundLiteralControl

            target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)

            Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

            target.SetDataBoundString(0, Global.System.Convert.ToString(FormatNumber(CDec(If(Not IsDBNull(Container.DataItem("UnitQty")), Container.DataItem("UnitQty"), 0)), 0, , , TriState.False), Global.System.Globalization.CultureInfo.CurrentCulture))

        End Sub

        '''<summary>
        '''__BuildControl__control51 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control51() As Global.System.Web.UI.HtmlControls.HtmlInputText

            Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText

            ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText

            ctrl.TemplateControl = Me

            ctrl.Attributes.Add("type", "text")

            ctrl.ID = "txtUOM"

            ctrl.Attributes.Add("class", "clsDictList jumpFocusToNext")

            ctrl.Attributes.Add("style", "width: 83%; text-align: right;")

            ctrl.Attributes.Add("tabindex", "13")

            ctrl.Disabled = True

            ctrl.Attributes.Add("autocomplete", "off")

            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control51

            Return ctrl
        End Function

        Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As Global.System.Web.UI.WebControls.RepeaterItem

            Dim target As Global.System.Web.UI.HtmlControls.HtmlInputText

            target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputText)

            Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

            target.Value = Global.System.Convert.ToString(FormatNumber(CDec(If(Container.DataItem("REOQTY") = 0, Container.DataItem("UnitQty"), Container.DataItem("REOQTY"))), 0, , , TriState.False), Global.System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControl__control52 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control52() As Global.System.Web.UI.DataBoundLiteralControl

            Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

            ctrl = New Global.System.Web.UI.DataBoundLiteralControl(11, 10)

            ctrl.TemplateControl = Me

            ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <td style=""text-align: right; width: 10%;"" title='")

            ctrl.SetStaticString(1, "'>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")

            ctrl.SetStaticString(2, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <td class=""Adjusttd"" style=""text-align: right; width: 5%;padding-right:2px"" title='")

            ctrl.SetStaticString(3, "'>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")

            ctrl.SetStaticString(4, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <td class='Reorder' style=""width: 11%; text-align: right; display: none;""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            title='")

            ctrl.SetStaticString(5, "'>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")

            ctrl.SetStaticString(6, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <td class='Reorder' style=""width: 10%; text-align: right; display: none;""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            title='")

            ctrl.SetStaticString(7, "'>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")

            ctrl.SetStaticString(8, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <td style=""text-align: Left; width: 9%; max-width: 10%; white-space: initial; word-break: break-word; overflow: hidden; text-overflow: ellipsis;""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            title='")

            ctrl.SetStaticString(9, "'>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                           " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")

            ctrl.SetStaticString(10, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        <td style=""width: 5%; font-size: 12px; padding-top: 8px; padding-left: 4px;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                            ")

            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control52

            Return ctrl
        End Function

        Public Sub __DataBind__control52(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As Global.System.Web.UI.WebControls.RepeaterItem

            Dim target As Global.System.Web.UI.DataBoundLiteralControl

            target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)

            Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

            target.SetDataBoundString(0, Global.System.Convert.ToString(Container.DataItem("PQty"), Global.System.Globalization.CultureInfo.CurrentCulture))

            target.SetDataBoundString(1, Global.System.Convert.ToString(Container.DataItem("PQty"), Global.System.Globalization.CultureInfo.CurrentCulture))

            target.SetDataBoundString(2, Global.System.Convert.ToString(Container.DataItem("QOH"), Global.System.Globalization.CultureInfo.CurrentCulture))

            target.SetDataBoundString(3, Global.System.Convert.ToString(Container.DataItem("QOH"), Global.System.Globalization.CultureInfo.CurrentCulture))

            target.SetDataBoundString(4, Global.System.Convert.ToString(Container.DataItem("REOLEVEL"), Global.System.Globalization.CultureInfo.CurrentCulture))

            target.SetDataBoundString(5, Global.System.Convert.ToString(Container.DataItem("REOLEVEL"), Global.System.Globalization.CultureInfo.CurrentCulture))

            target.SetDataBoundString(6, Global.System.Convert.ToString(Container.DataItem("REOQTY"), Global.System.Globalization.CultureInfo.CurrentCulture))

            target.SetDataBoundString(7, Global.System.Convert.ToString(Container.DataItem("REOQTY"), Global.System.Globalization.CultureInfo.CurrentCulture))

            target.SetDataBoundString(8, Global.System.Web.HttpUtility.HtmlEncode(Global.System.Convert.ToString(Container.DataItem("Remarks"), Global.System.Globalization.CultureInfo.CurrentCulture)))

            target.SetDataBoundString(9, Global.System.Web.HttpUtility.HtmlEncode(Global.System.Convert.ToString(Container.DataItem("Remarks"), Global.System.Globalization.CultureInfo.CurrentCulture)))

        End Sub

        '''<summary>
        '''__BuildControl__control53 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control53() As Global.System.Web.UI.WebControls.ImageButton

            Dim ctrl As Global.System.Web.UI.WebControls.ImageButton

            ctrl = New Global.System.Web.UI.WebControls.ImageButton

            ctrl.TemplateControl = Me

            ctrl.ApplyStyleSheetSkin(Me)

            ctrl.ID = "DietListingimgEdit"

            ctrl.ImageUrl = "../Img/Edit.png"

            ctrl.Attributes.Add("Style", "padding: 1px; width: 16px; height: 16px;")

            ctrl.CommandName = "EditRow"

            ctrl.CssClass = "NewButton btnHide"

            ctrl.ToolTip = "Edit Item"

            ctrl.Visible = True

            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control53

            Return ctrl
        End Function

        Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As Global.System.Web.UI.WebControls.RepeaterItem

            Dim target As Global.System.Web.UI.WebControls.ImageButton

            target = CType(sender, Global.System.Web.UI.WebControls.ImageButton)

            Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

            target.CommandArgument = Global.System.Convert.ToString(Container.DataItem("ItemSlno"), Global.System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControl__control54 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control54() As Global.System.Web.UI.WebControls.ImageButton

            Dim ctrl As Global.System.Web.UI.WebControls.ImageButton

            ctrl = New Global.System.Web.UI.WebControls.ImageButton

            ctrl.TemplateControl = Me

            ctrl.ApplyStyleSheetSkin(Me)

            ctrl.ID = "DietListingimgDelete"

            ctrl.Attributes.Add("title", "Clear")

            ctrl.Attributes.Add("Style", "padding: 1px; width: 16px; height: 16px; cursor: pointer;display:none;")

            ctrl.CssClass = "NewButton btnHide"

            ctrl.ImageUrl = "../Img/Clear.png"

            ctrl.ToolTip = "Delete Row"

            ctrl.CommandName = "DeleteRow"

            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control54

            Return ctrl
        End Function

        Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As Global.System.Web.UI.WebControls.RepeaterItem

            Dim target As Global.System.Web.UI.WebControls.ImageButton

            target = CType(sender, Global.System.Web.UI.WebControls.ImageButton)

            Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

            target.CommandArgument = Global.System.Convert.ToString(Container.DataItem("ItemSlno"), Global.System.Globalization.CultureInfo.CurrentCulture)

        End Sub

        '''<summary>
        '''__BuildControl__control55 control.
        '''</summary>
        '''<remarks>
        '''Auto-generated method.
        '''</remarks>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control55() As Global.System.Web.UI.DataBoundLiteralControl

            Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl

            ctrl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)

            ctrl.TemplateControl = Me

            ctrl.SetStaticString(0, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                <img src=""../Img/Clear.png"" alt="""" id=""imgDeleteItem""  ToolTip=""Delete Row"" class=""imgDeleteItem NewButton""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                ")

            ctrl.SetStaticString(1, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                  />" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                        </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                    </tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                ")

            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control55

            Return ctrl
        End Function

        Public Sub __DataBind__control55(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim Container As Global.System.Web.UI.WebControls.RepeaterItem

            Dim target As Global.System.Web.UI.DataBoundLiteralControl

            target = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)

            Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)

            target.SetDataBoundString(0, Global.System.Convert.ToString(IIf(Val(Container.DataItem("supqty").ToString()) > 0, CObj("style='display:none;'"), CObj("style='vertical-align:unset;  padding: 1px; width: 16px; height: 16px; cursor: pointer;' ")), Global.System.Globalization.CultureInfo.CurrentCulture))

        End Sub


    End Class
End Namespace
