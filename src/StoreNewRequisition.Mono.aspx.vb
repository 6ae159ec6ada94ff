Partial Public Class StoreNewRequisition
    ''' <summary>
    ''' Mono's HtmlSelect empties its options whenever it is data-bound, even with no data source, so the
    ''' repeater's binding would leave every Sel_Unit without its N, S and B options. Bound to a copy of
    ''' its own options, it keeps them. This is done only while the repeater binds: a line rebuilt from
    ''' view state on a postback keeps the unit it had.
    ''' </summary>
    Protected Sub RptrStoreRequestTable_ItemCreated(sender As Object, e As RepeaterItemEventArgs) Handles RptrStoreRequestTable.ItemCreated
        Dim unit As HtmlSelect = TryCast(e.Item.FindControl("Sel_Unit"), HtmlSelect)
        If unit IsNot Nothing AndAlso RptrStoreRequestTable.DataSource IsNot Nothing Then
            unit.DataSource = unit.Items.Cast(Of ListItem).ToList()
            unit.DataTextField = "Text"
            unit.DataValueField = "Value"
        End If
    End Sub
End Class
