// Client script of Store New Requisition. The server calls these functions through its startup
// scripts, after the page or an UpdatePanel partial update has rendered; the event wiring is bound
// once to the document, so it keeps working after each partial update.

function footer(name) { return $('tr.FooterRow [id$=_' + name + ']'); }

function ShowError(kind, text) {
    var box = $('#divErrorMessage');
    box.removeClass('Warning Error Info').addClass(kind).text(text).show();
    clearTimeout(box.data('timer'));
    box.data('timer', setTimeout(function () { box.fadeOut('slow'); }, 6000));
}

// Asks text under title; Yes clicks MsgButton, whose server handler does what hdnActionState says.
function UserMsgBox(text, title) {
    $('#div_userMsg .Clear').text(title);
    $('#MsgToUserText').empty().append($('<p/>').text(text))
        .append('<input type="button" class="NewButton" id="btnMsgYes" value="Yes" /> <input type="button" class="NewButton" id="btnMsgNo" value="No" />');
    $('#div_userMsg').show();
}

function ChagePageView() {
    $('.EntryView').hide();
    $('.HistoryView, #div_PreviousReqListing').show();
}

function changeToPageLoadView() {
    $('.HistoryView, #div_PreviousReqListing').hide();
    $('.EntryView').show();
}

// Locks the clinic and the store or pharmacy once lines depend on them.
function disableReqFromList() {
    $('#Sel_StoreList, #Sel_PharmacyList, #ddlClinic').attr('disabled', 'disabled');
    if ($.trim($('#div_SelReqFrom').text()) === '') $('#div_SelReqFrom').text($('#hdnRequsetFrom').val());
}

function ResetRepeater() {
    $.each(['txt_MedCat', 'txt_MedAlias', 'txt_MedList', 'txtRemarks'], function (i, n) { footer(n).val(''); });
    $.each(['txt_Qty', 'txtUOM', 'txtPQty', 'txtQOH'], function (i, n) { footer(n).val('0'); });
    $.each(['hdnFooterMedCatCode', 'hdnFooterMedCode', 'hdnFooterAsset', 'hdnFooterSQOH', 'hdnFooterQOH', 'hdnMedBoxQty', 'hdnMedStripQty', 'hdnUnit', 'hdnUnitQty'], function (i, n) { footer(n).val(''); });
    $('#lblQtyinPack, #lblQtyinBox').text('0');
    $('#divPrevReq').empty();
}

function NumOnly(e) {
    var key = e.which || e.keyCode;
    return key < 32 || (key >= 48 && key <= 57);
}

function NumbersOnly(e) { return NumOnly(e); }

function Datepicker() {
    $('#txtFromDate, #txtToDate, #txtSaleFDate, #txtSaleTDate').datetimepicker({ timepicker: false, format: 'd/m/Y', scrollInput: false });
}

// The request type: P specific items, S (Stock) the reorder-level items, B items based on sales.
function SetReqType() {
    var type = $('#sel_ReqTyle').val();
    if (!$('#sel_ReqTyle').is(':disabled')) $('#hdnReqType').val(type);
    $('.BSales').toggle(type === 'B');
}

function SetHeight() {
    $('#SummaryDiv').css('min-height', $(window).height() - 60);
}

function pageMethod(name, data, done) {
    $.ajax({ type: 'POST', url: 'StoreNewRequisition.aspx/' + name, data: JSON.stringify(data),
        contentType: 'application/json; charset=utf-8', dataType: 'json', success: function (r) { done(r.d); } });
}

// Looks up the item typed in the alias box and fills the entry row, its pending quantity and its
// last requisitions.
function LookUpItem() {
    var code = $.trim(footer('txt_MedAlias').val());
    if (code === '') return;
    pageMethod('GetRetrieved', { paramData: { hoCode: $('#hidHoCode').val(), ouCode: $('#hidOuCode').val(), medCode: code,
        stCode: $('#hdnStoreCode').val(), phCode: PageType === 'PH' ? $('#hdnPharCode').val() : '' } }, function (d) {
        if (!d || d.STATUS !== '1') { ShowError('Warning', 'Item not found'); return; }
        footer('txt_MedCat').val(d.MgName); footer('hdnFooterMedCatCode').val(d.MgCode);
        footer('txt_MedAlias').val(d.MedAlias); footer('txt_MedList').val(d.MedDesc); footer('hdnFooterMedCode').val(d.MedCode);
        footer('hdnFooterQOH').val(d.QOH); footer('txtQOH').val(d.QOH); footer('hdnFooterSQOH').val(d.SQOH); footer('hdnFooterAsset').val(d.ASSET);
        footer('hdnMedBoxQty').val(d.BOX); footer('hdnMedStripQty').val(d.MedStrips);
        $('#lblQtyinPack').text(d.MedStrips); $('#hidQtyinPack').val(d.MedStrips);
        $('#lblQtyinBox').text(d.BOX); $('#hidQtyinBox').val(d.BOX);
        UnitQty();
        pageMethod('GetPendingQty', { itemCode: d.MedCode, outletCode: $('#hidOuCode').val() }, function (x) {
            var m = /<PendingQty>([^<]*)</.exec(x || '');
            footer('txtPQty').val(m ? m[1] : '0');
        });
        ShowPrevReq(d.MedCode);
    });
}

function ShowPrevReq(code) {
    if (!code) return;
    pageMethod('GetPrevReqQty', { itemCode: code, reqto: $('#hdnReqTo').val(), reqStPhCode: $('#hdnReqTo').val() === 'S' ? $('#hdnStoreCode').val() : $('#hdnPharCode').val() }, function (x) {
        var rows = JSON.parse(x || '[]'), table = $('<table class="ItemTable"><tr><th>Last Requisitions</th><th>Date</th><th>Qty</th><th>Issued</th><th>Max Qty</th><th>Available</th></tr></table>');
        $.each(rows, function (i, r) {
            var date = new Date(parseInt(/\d+/.exec(r.LastReqDate)[0], 10));
            table.append($('<tr/>').append($('<td/>').text(r.Medname + (r.PName ? ' (' + r.PName + ')' : '')), $('<td/>').text(date.toLocaleDateString('en-GB')),
                $('<td/>').text(r.TotalQty), $('<td/>').text(r.Fqty), $('<td/>').text(r.MaxQty), $('<td/>').text(r.avalQty)));
        });
        $('#divPrevReq').empty().append(rows.length ? table : $('<span/>').text('No earlier requisitions'));
    });
}

// The entry row's quantity in units: N as entered, S times the units in a pack, B times those in a box.
function UnitQty() {
    var unit = footer('Sel_Unit').val(), qty = parseInt(footer('txt_Qty').val(), 10) || 0;
    var factor = unit === 'S' ? parseInt(footer('hdnMedStripQty').val(), 10) : unit === 'B' ? parseInt(footer('hdnMedBoxQty').val(), 10) : 1;
    footer('hdnUnit').val(unit);
    footer('txtUOM').val(qty * (factor || 0));
}

function LoadSales() {
    $('#hdnSaleFDate').val($('#txtSaleFDate').val());
    $('#hdnSaleTDate').val($('#txtSaleTDate').val());
    $('#hdnSaleDays').val($('#txtDays').val());
    $('#hdnMtCode').val($('#ddlMedType').val());
    $('#sel_ReqTyle, #ddlClinic').attr('disabled', 'disabled');
    $('#btnLoadSales').click();
}

function pageLoadBaseJquery() {
    // A store or pharmacy the server has cleared is shown as not chosen.
    if (!$('#hdnStoreCode').val() && !$('#Sel_StoreList').is(':disabled')) $('#Sel_StoreList').val('');
    if (!$('#hdnPharCode').val() && !$('#Sel_PharmacyList').is(':disabled')) $('#Sel_PharmacyList').val('');
    if (PageType === 'PH') $('#Sel_StoreList').hide();
    if (window.storeRequisitionWired) return;
    window.storeRequisitionWired = true;
    $(document)
        .on('change', '#Sel_StoreList', function () {
            $('#hdnStoreCode').val($(this).val());
            $('#hdnRequsetFrom').val($(this).val() ? $(this).find('option:selected').text() : '');
        })
        .on('change', '#Sel_PharmacyList', function () {
            $('#hdnPharCode').val($(this).val());
            $('#hdnRequsetFrom').val($(this).val() ? $(this).find('option:selected').text() : '');
        })
        .on('change', '#Sel_Priority', function () { $('#hdnPriority').val($(this).val()); })
        .on('change', '#sel_ReqTyle', function () {
            SetReqType();
            if ($(this).val() === 'S') {
                if (!$('#hdnStoreCode').val() && !$('#hdnPharCode').val()) { ShowError('Warning', 'Select Any ' + (PageType === 'PH' ? 'Pharmacy' : 'Store')); $(this).val('P'); SetReqType(); return; }
                $('#hdnReorderLevel').val('Y');
                $('#sel_ReqTyle, #ddlClinic').attr('disabled', 'disabled');
                $('#btnLoadReOrder').click();
            }
        })
        .on('click', '#btnSalesLoad', LoadSales)
        .on('change', '#ddlMedType', function () { $('#hdnMtCode').val($(this).val()); })
        .on('change', 'tr.FooterRow [id$=_txt_MedAlias]', LookUpItem)
        .on('keydown', 'tr.FooterRow [id$=_txt_MedAlias]', function (e) { if (e.which === 13) { e.preventDefault(); LookUpItem(); } })
        .on('change keyup', 'tr.FooterRow [id$=_Sel_Unit], tr.FooterRow [id$=_txt_Qty]', UnitQty)
        // Disabled boxes are not posted: the entry row's read-only boxes are enabled as the row is sent.
        .on('click', 'tr.FooterRow input[type=image]', function () { $('tr.FooterRow input[type=text]').removeAttr('disabled'); })
        .on('click', '.imgDeleteItem', function () { $(this).closest('tr').find('[id*=DietListingimgDelete]').click(); })
        .on('click', '#btnSave', function (e) { e.preventDefault(); $('#SaveButton').click(); })
        .on('click', '#btnMsgYes', function () { $('#div_userMsg').hide(); $('#' + MsgButtonId).click(); })
        .on('click', '#btnMsgNo', function () { $('#div_userMsg').hide(); })
        .on('click', '#DivStock', function () { ShowPrevReq(footer('hdnFooterMedCode').val()); })
        .on('keydown', function (e) { if (e.which === 114) { e.preventDefault(); $('#DivStock').click(); } })
        .on('click', '#btnPrint', function () {
            var w = window.open('StoreNewRequisition.aspx?Type=' + encodeURIComponent(PageType) + '&View=' + encodeURIComponent($(this).attr('data-code')));
            if (w) $(w).on('load', function () { w.print(); });
        });
}
