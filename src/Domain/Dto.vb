Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>A requisition header and its lines.</summary>
    Public Class StoreNewRequisitionDto
        Public Property StoreReqSlno As String = ""
        Public Property SrCode As String = ""
        Public Property outletCode As String = ""
        Public Property StoreRqsType As String = ""
        Public Property StoreReqPriority As String = ""
        Public Property StoreRqtBy As String = ""
        Public Property StoreRqtTo As String = ""
        Public Property StoreCode As String = ""
        Public Property PharmCode As String = ""
        Public Property UserCode As String = ""
        Public Property StoreDestMhcode As String = ""
        Public Property StoreReqFromDate As Date
        Public Property StoreReqToDate As Date
        Public Property ReqStoreItem As New List(Of StoreNewRequisItem)
    End Class

    ''' <summary>A requisition line; DbSerialNo is "NIL" until it is stored.</summary>
    Public Class StoreNewRequisItem
        Public Property DbSerialNo As String = "NIL"
        Public Property SrItem_Order As String = ""
        Public Property Src_Cancel As String = "N"
        Public Property Item_Code As String = ""
        Public Property ReoLevel As String = ""
        Public Property ReoQty As String = ""
        Public Property Srn_Qty As Integer
        Public Property Srn_Qoh As String = ""
        Public Property StoreReqRemarks As String = ""
        Public Property Uom_Type As String = ""
        Public Property Uom_Qty As Integer
    End Class

    Public Enum StoreItemSortOrder
        Name
    End Enum

    Public Class OutletSettings
        Public Property OutletPriority As String = "N"
    End Class

    Public Class HospitalSettings
        Public Property CentralHospital As Boolean
        Public Property CentralStore As Boolean
        Public Property HospitalDecimal As String = ""
    End Class

    Public Class DialysisBLL
        Public Function GetOutlets(ByVal outletCode As String, ByVal hoCode As String) As DataTable
            Return Query("SELECT OU_CODE, OUC_DESC FROM OUTLET WHERE (@ou='' OR OU_CODE=@ou) AND (@ho='' OR MH_CODE=@ho) ORDER BY OUC_DESC", "@ou", outletCode, "@ho", hoCode)
        End Function
    End Class

    Public Class MenuBLL
        ''' <summary>The menu rights (CMENU_UNIQUEID) of the user.</summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal menuId As String) As DataTable
            Return Query("SELECT M.CMENU_UNIQUEID FROM USER_MENU M JOIN USERS U ON U.US_CODE=M.US_CODE WHERE M.US_CODE=@us AND (@ho='' OR U.MH_CODE=@ho)", "@us", userCode, "@ho", hoCode)
        End Function
    End Class

    Public Class LaundryBLL
        ''' <summary>How many general stores of the clinic are enabled for indents.</summary>
        Public Function GetGeneralStoreCount(ByVal hoCode As String) As Integer
            Return CInt(Query("SELECT COUNT(*) FROM STORE WHERE MH_CODE=@ho AND STC_GENERAL='Y' AND STC_INDENT='Y'", "@ho", hoCode).Rows(0)(0))
        End Function
    End Class
End Namespace
