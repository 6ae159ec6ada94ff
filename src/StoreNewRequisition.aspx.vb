' Declares the server-side members of an ASP.NET page class, which is partial so its code can be
' split across several files. Most members are protected WithEvents fields that the page framework
' fills with the matching markup controls when it builds the page. These controls include hidden
' inputs, dropdowns, repeaters, buttons and partial-rendering controls. Two helper objects are
' also created with each page instance, so every request works with its own copies.
Imports Cylaza.Mediware.CAS
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.UI

Partial Public Class StoreNewRequisition
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Class-level Dim makes this private. Its initializer runs during construction, so a new
    ''' instance exists for each request's page object and nothing is shared between requests.
    ''' </summary>
    Dim _genfun As New GenFunction
    ''' <summary>
    ''' This is created the same way as the helper above, once per page instance. It is therefore
    ''' ready before any page event runs.
    ''' </summary>
    Dim _IndentBLL As New Cylaza.Mediware.CAS.Domain.IndentBLL
    ''' <summary>
    ''' The framework links each protected field to the markup control whose ID matches the field
    ''' name. If a field is renamed without changing that ID, the field stays Nothing. WithEvents
    ''' lets methods in this partial class attach to control events through Handles clauses.
    ''' </summary>
    Protected WithEvents ItemWiseSearch As HtmlControls.HtmlGenericControl
    Protected WithEvents ddlMedType As System.Web.UI.WebControls.DropDownList
    Protected WithEvents txtSaleFDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtSaleTDate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtDays As System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' UpdatePanel and UpdateProgress both need a ScriptManager on the page. Removing this control
    ''' makes those controls fail when the page renders.
    ''' </summary>
    Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager
    ''' <summary>
    ''' Shown on the client while an asynchronous postback from an update panel is in progress.
    ''' </summary>
    Protected WithEvents divLoadMessage As UpdateProgress
    ''' <summary>
    ''' Hidden inputs carry values between client script and server code across postbacks. Their
    ''' Value always comes back as a string, so numeric or date values must be parsed before use.
    ''' </summary>
    Protected WithEvents hdnPageState As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnEdtDbSerialNo As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnRequsetFrom As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnOutletCode As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqDocId As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqType As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqtBy As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnPriority As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqTo As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqFrom As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnPharCode As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnStoreCode As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnStoreRemarks As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnActionState As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnSrcSlno As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnClinic As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnReqClinic As HtmlControls.HtmlInputHidden
    Protected WithEvents hidItemCodeValue As HtmlControls.HtmlInputHidden
    Protected WithEvents hidHoCode As HtmlControls.HtmlInputHidden
    Protected WithEvents hidOuCode As HtmlControls.HtmlInputHidden
    Protected WithEvents spHead As HtmlControls.HtmlGenericControl
    Protected WithEvents hidFlag As HtmlControls.HtmlInputHidden
    Protected WithEvents div_lblDocId As HtmlControls.HtmlGenericControl
    Protected WithEvents div_lblHosp As HtmlControls.HtmlGenericControl
    Protected WithEvents ddlClinic As System.Web.UI.WebControls.DropDownList
    Protected WithEvents divClinic As HtmlControls.HtmlGenericControl
    Protected WithEvents Sel_Priority As HtmlControls.HtmlSelect
    Protected WithEvents div_SelPriority As HtmlControls.HtmlGenericControl
    Protected WithEvents div_lblReqUser As HtmlControls.HtmlGenericControl
    Protected WithEvents div_lblsysdate As HtmlControls.HtmlGenericControl
    Protected WithEvents div_lblOutlet As HtmlControls.HtmlGenericControl
    Protected WithEvents div_reqFrom As HtmlControls.HtmlGenericControl
    Protected WithEvents div_SelReqFrom As HtmlControls.HtmlGenericControl
    Protected WithEvents Sel_StoreList As HtmlControls.HtmlSelect
    Protected WithEvents Sel_PharmacyList As HtmlControls.HtmlSelect
    Protected WithEvents sel_ReqTyle As HtmlControls.HtmlSelect
    Protected WithEvents div_SelReqType As HtmlControls.HtmlGenericControl
    Protected WithEvents DivStock As HtmlControls.HtmlGenericControl
    Protected WithEvents lblQtyinPack As HtmlControls.HtmlGenericControl
    Protected WithEvents hidQtyinPack As HtmlControls.HtmlInputHidden
    Protected WithEvents lblQtyinBox As HtmlControls.HtmlGenericControl
    Protected WithEvents hidQtyinBox As HtmlControls.HtmlInputHidden
    Protected WithEvents txtFromDate As HtmlControls.HtmlInputText
    Protected WithEvents txtToDate As HtmlControls.HtmlInputText
    Protected WithEvents txtDocId As HtmlControls.HtmlInputText
    Protected WithEvents selClinicHistory As System.Web.UI.WebControls.DropDownList
    Protected WithEvents spnStoreHead As HtmlControls.HtmlGenericControl
    Protected WithEvents selStore As HtmlControls.HtmlSelect
    Protected WithEvents btnPendingSearch As HtmlControls.HtmlButton
    Protected WithEvents btnClear As HtmlControls.HtmlButton
    ''' <summary>
    ''' Each repeater renders its item template once per row of the data bound to it. After a
    ''' postback, its items come from view state unless the page binds it again.
    ''' </summary>
    Protected WithEvents RptrStoreRequestTable As System.Web.UI.WebControls.Repeater
    Protected WithEvents RptrStoreReqHistory As System.Web.UI.WebControls.Repeater
    Protected WithEvents IpStatusbar As HtmlControls.HtmlGenericControl
    Protected WithEvents divAsset As HtmlControls.HtmlGenericControl
    Protected WithEvents BackButton As HtmlControls.HtmlInputButton
    ''' <summary>
    ''' Web control buttons raise Click on the server. The HtmlInputButton fields raise ServerClick
    ''' instead, so handlers must match the field's type.
    ''' </summary>
    Protected WithEvents CancelButton As System.Web.UI.WebControls.Button
    Protected WithEvents btnHidClear As HtmlControls.HtmlInputButton
    Protected WithEvents SaveButton As System.Web.UI.WebControls.Button
    Protected WithEvents btnSave As System.Web.UI.WebControls.Button
    Protected WithEvents btnPrint As HtmlControls.HtmlInputButton
    Protected WithEvents MsgButton As System.Web.UI.WebControls.Button
    Protected WithEvents hdnPrint As HtmlControls.HtmlInputHidden
    Protected WithEvents btnLoadReOrder As HtmlControls.HtmlInputButton
    Protected WithEvents hdnReorderLevel As HtmlControls.HtmlInputHidden
    Protected WithEvents btnLoadSales As HtmlControls.HtmlInputButton
    Protected WithEvents hdnSaleFDate As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnSaleTDate As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnSaleDays As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnMtCode As HtmlControls.HtmlInputHidden
    Protected WithEvents hdnaliasvisibility As HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Controls inside this panel are re-rendered by partial postbacks without reloading the whole
    ''' page.
    ''' </summary>
    Protected WithEvents UpdatePanel1 As UpdatePanel
    ''' <summary>
    ''' Server controls that post values must sit inside this form, because a page can have only one
    ''' server-side form.
    ''' </summary>
    Protected WithEvents StoreRequisition As HtmlControls.HtmlForm

    ''' <summary>
    ''' Field initializers run as part of construction, before this empty body, so the two helper
    ''' objects already exist when construction finishes.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
