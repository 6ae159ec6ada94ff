' Builds the header of a new store requisition page: the document number, requesting user, date,
' outlet, hospital and priority, plus the clinic list and either a store or a pharmacy list.
' LoadPageInitData sets the outlet code in Session("IndentOutletCode") from the query string, then
' copies it into hdnOutletCode and uses it for the outlet label. LoadStorePharmacyList picks a
' clinic, binds ddlClinic, and binds the pharmacy or store list according to the "Type" query
' value. ddlClinic_SelectedIndexChanged reruns it for the chosen clinic. Hidden fields mirror the
' visible values for client script and postbacks, and each method logs exceptions instead of
' rethrowing them.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Services

Imports Cylaza.Mediware.CAS.Domain


Partial Class StoreNewRequisition
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Shadows the base Profile with the same context profile cast to DefaultProfile, so callers
    ''' get the typed object.
    ''' </summary>
    Protected Shadows ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Casts the running application instance to the site's global_asax type, so its members are
    ''' reachable without a cast at each use.
    ''' </summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Queues the page's startup script calls in this order; the trailing False goes straight to
    ''' the RunScript helper.
    ''' </summary>
    Sub ClientSideJavaScriptExecute()
        _genfun.RunScript(Me, "pageLoadBaseJquery();Datepicker();SetReqType(); SetHeight();", False)
    End Sub

    Sub LoadPageInitData()

        Try
            Dim dt As DataTable = New DataTable


            ' The new number is shown in the label and also kept in hdnReqDocId, so it comes back
            ' with the postback.
            Dim GetReqNo As String = _IndentBLL.GetNewStoreRequisitionNo().ToString()
            div_lblDocId.InnerText = GetReqNo
            hdnReqDocId.Value = GetReqNo
            sel_ReqTyle.SelectedIndex = 0
            div_SelReqFrom.Visible = False
            Sel_StoreList.Visible = True
            div_lblReqUser.InnerText = Session("UserName")
            hdnReqtBy.Value = Session("UserName")
            ' InvariantCulture keeps the day/month/year order, the slashes and the AM/PM marker
            ' the same whatever the server culture is.
            div_lblsysdate.InnerText = Date.Now.ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)

            ' Calfrom=PB only sets the outlet code. Module=PB below also sets the outlet name and
            ' label. A later matching block overwrites what an earlier one set.
            If Len(Request.Item("Calfrom")) > 0 Then
                If Request.Item("Calfrom") = "PB" Then
                    Session("IndentOutletCode") = Session("PHCode")
                End If
            End If

            If Len(Request.Item("Module")) > 0 Then
                If Request.Item("Module") = "PB" Then
                    Session("IndentOutletCode") = Session("PHCode")
                    Session("IndentOutletName") = Session("PHOUTLET")
                    div_lblOutlet.InnerText = Session("IndentOutletName")
                End If
            End If
            ' For Module=CD the outlet name comes from the first row GetOutlets returns, trimmed.
            ' If no row comes back, the label keeps its earlier text.
            If Len(Request.Item("Module")) > 0 Then
                If Request.Item("Module") = "CD" Then
                    Session("IndentOutletCode") = Session("OutletCode")
                    If Len(Trim(Session("OutletCode"))) > 0 Then
                        Dim dtoutlet As DataTable = New DataTable
                        Dim dialysbll As DialysisBLL = New DialysisBLL
                        dtoutlet = dialysbll.GetOutlets(Trim(Session("OutletCode")), "")

                        If dtoutlet.Rows.Count > 0 Then
                            Session("IndentOutletName") = Trim(dtoutlet.Rows(0)("OUC_DESC"))
                            div_lblOutlet.InnerText = Session("IndentOutletName")
                        End If

                    End If
                End If

            End If
            SetPriorityOutlet()
            hdnOutletCode.Value = Session("IndentOutletCode")
            dt = _IndentBLL.GetJOutletList(Session("IndentOutletCode"), Session("HoCode"), "", "", "")
            If Not IsNothing(dt) Then
                If dt.Rows.Count > 0 Then
                    ' Filters the outlet list to the session outlet code. If no row matches,
                    ' indexing (0) throws, and the Catch logs it. The hospital label and
                    ' CancelButton steps are then skipped. When dt is Nothing, the session name is
                    ' used instead.
                    div_lblOutlet.InnerText = dt.Select("OU_CODE=" & "'" & Session("IndentOutletCode") & "'")(0).Item("OUC_DESC")
                End If
            Else
                div_lblOutlet.InnerText = Session("IndentOutletName")
            End If

            If Not IsNothing(dt) Then dt.Clear()
            dt = _IndentBLL.GetJHospList(Session("HoCode"))
            If Not IsNothing(dt) Then
                If dt.Rows.Count > 0 Then
                    ' Same lookup as the outlet label, matched on MH_CODE against the session
                    ' hospital code, with HoName as the fallback when the list is Nothing.
                    div_lblHosp.InnerText = dt.Select("MH_CODE=" & "'" & Session("HoCode") & "'")(0).Item("MHC_DESC")
                End If
            Else
                div_lblHosp.InnerText = Session("HoName")
            End If

            CancelButton.Enabled = False
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the outlet priority setting into both the visible Sel_Priority and hdnPriority; each
    ''' assignment fetches the settings with a separate call.
    ''' </summary>
    Sub SetPriorityOutlet()

        Try

            If _IndentBLL.GetOutletSettings("", "").OutletPriority <> "N" Then
                Sel_Priority.Value = _IndentBLL.GetOutletSettings("", "").OutletPriority
                hdnPriority.Value = _IndentBLL.GetOutletSettings("", "").OutletPriority
            Else
                Sel_Priority.Value = _IndentBLL.GetOutletSettings("", "").OutletPriority
                hdnPriority.Value = _IndentBLL.GetOutletSettings("", "").OutletPriority
            End If

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the hidden clinic code and name in step with the dropdown, then rebinds the list for
    ''' that clinic. Passing "First" makes LoadStorePharmacyList clear the stored store and pharmacy
    ''' codes.
    ''' </summary>
    Protected Sub ddlClinic_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddlClinic.SelectedIndexChanged

        hdnClinic.Value = ddlClinic.SelectedValue
        hdnReqClinic.Value = ddlClinic.SelectedItem.Text

        LoadStorePharmacyList("First", ddlClinic.SelectedValue)
        ddlClinic.Focus()

    End Sub

    Sub LoadStorePharmacyList(Optional hdnVal As String = "", Optional Clinic As String = "")

        Dim blnStoreSelect As Boolean = True
        Dim strCommand As String = ""

        Try
            ' An empty Clinic means the initial load, so a default clinic is chosen and ddlClinic
            ' is bound. When a clinic is passed in, this block is skipped and the dropdown keeps
            ' its current items.
            If Clinic.Trim.Length = 0 Then
                Dim dtClinic As New DataTable
                ' For a central hospital with Type=ST and central store on, the clinic is the
                ' first MH_CODE flagged as central store clinic. If none is flagged, HoCode is
                ' used and a warning is shown. Every other case uses HoCode.
                If _IndentBLL.GetHospitalSettings().CentralHospital Then
                    If Request.QueryString("Type") = "ST" Then
                        If (_IndentBLL.GetHospitalSettings().CentralStore) Then
                            strCommand = " AND NVL(MHC_CENTRALSTORECLINIC,'N')='Y' "
                            dtClinic = _IndentBLL.GetMultiHospitalList("", "", strCommand)
                            If dtClinic.Rows.Count > 0 Then
                                Clinic = dtClinic(0)("MH_CODE")
                            End If
                            If Clinic.Trim.Length = 0 Then
                                Clinic = Session("HoCode")
                                _genfun.RunScript(Me, "ShowError('Warning','Set Central Store Clinic');", True)
                            End If
                        Else
                            Clinic = Session("HoCode")
                        End If
                    Else
                        Clinic = Session("HoCode")
                    End If
                    dtClinic.Clear()
                    dtClinic = _IndentBLL.GetMultiHospitalList("", "", "")
                    ddlClinic.DataSource = dtClinic
                    ddlClinic.DataValueField = "MH_CODE"
                    ddlClinic.DataTextField = "MHC_DESC"
                    ddlClinic.DataBind()
                    ' After DataBind, a SelectedValue that isn't in the list throws. The Catch
                    ' then logs it, and the hidden fields and the store list stay unset.
                    ddlClinic.SelectedValue = Clinic
                Else
                    ddlClinic.DataSource = _IndentBLL.GetMultiHospitalList("", "", "")
                    ddlClinic.DataValueField = "MH_CODE"
                    ddlClinic.DataTextField = "MHC_DESC"
                    ddlClinic.DataBind()
                    ddlClinic.SelectedValue = Session("HoCode")
                End If
                hdnReqClinic.Value = ddlClinic.SelectedItem.Text
                hdnClinic.Value = ddlClinic.SelectedValue
            End If

            Dim dtuserclinic As DataTable

            dtuserclinic = New MenuBLL().GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "IT", "S", "")
            ' Users with the ALLOW_MULTICLINIC_REQUISITION menu entry keep the dropdown as it is.
            ' Other users get script that writes the clinic name from hdnReqClinic into divClinic
            ' and gives it a border.
            If dtuserclinic.Select("CMENU_UNIQUEID='ALLOW_MULTICLINIC_REQUISITION'").Length > 0 Then
            Else
                _genfun.RunScript(Me, "$('#divClinic').text($('#hdnReqClinic').val());$('#divClinic').css('border', '1px solid rgb(195, 193, 193)');", True)
            End If

            ' Type=PH binds the pharmacies for the clinic and the session outlet. Any other Type,
            ' including none, binds the stores for the clinic. Both lists get an empty-valued
            ' "--Select--" entry at the top.
            If Request.QueryString("Type") = "PH" Then
                Sel_StoreList.Visible = False
                Sel_PharmacyList.Visible = True

                Dim readerPhar As DataTableReader = _IndentBLL.GetAllPharmacies("", Clinic, Session("IndentOutletCode")).CreateDataReader
                Sel_PharmacyList.DataSource = readerPhar
                Sel_PharmacyList.DataTextField = "PharmName"
                Sel_PharmacyList.DataValueField = "PharmCode"
                Sel_PharmacyList.DataBind()
                Sel_PharmacyList.Items.Insert(0, New ListItem("--Select--", ""))
                blnStoreSelect = True
            Else
                Sel_StoreList.Visible = True
                Sel_PharmacyList.Visible = False

                Dim readerStores As DataTableReader = _IndentBLL.GetAllStores("", Clinic).CreateDataReader
                Sel_StoreList.DataSource = readerStores
                Sel_StoreList.DataTextField = "StoreDesc"
                Sel_StoreList.DataValueField = "StoreCode"
                Sel_StoreList.DataBind()
                Sel_StoreList.Items.Insert(0, New ListItem("--Select--", ""))
            End If
            ' A non-empty hdnVal, as sent on a clinic change, clears the stored store and pharmacy
            ' codes, so a choice from the previous clinic is not carried over.
            If hdnVal.Trim.Length > 0 Then
                hdnPharCode.Value = ""
                hdnStoreCode.Value = ""
            End If

        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

End Class
