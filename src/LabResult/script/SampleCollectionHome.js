// Client script of the Sample Collection home page. Server controls are found by the end of their
// client id, which is ctl00_DoctorContentPlaceHolder_X under Mono and DoctorContentPlaceHolder_X
// under .NET.
function ServerControl(id) {
    return $("[id$='_" + id + "']");
}

function ShowError(title, message) {
    if (title == 'Error')
        toastr.error(message, title);
    else
        toastr.warning(message, title);
}

// The search icon: posts the page back through the hidden btndummy.
function SearchData() {
    ServerControl('btndummy').click();
}

// A bill number is padded with zeros to six digits, as Show does on the server.
function GetBIllNumber(box) {
    var value = $.trim(box.value);
    while (value != '' && value.length < 6)
        value = '0' + value;
    box.value = value;
}

// A patient number as it is stored: upper case, and an all-digit number padded to ten digits.
function GetPatientNumber(box) {
    var value = $.trim(box.value).toUpperCase();
    while (/^[0-9]+$/.test(value) && value.length < 10)
        value = '0' + value;
    box.value = value;
}

var selectedBill = '';

// A click on a bill's row marks it; the collection screen that it leads to is not in this project.
function CollectSample(row) {
    $(row).addClass('Selected').siblings().removeClass('Selected');
    selectedBill = $(row).find("input[id='hidBillNo']").val();
    $('#hidtrclicked').val('Y');
}

// After a postback has rebuilt the list, the row clicked before it is marked again.
function SetBack() {
    $("#tblMasterItems input[id='hidBillNo']").filter(function () { return this.value == selectedBill; }).closest('tr').addClass('Selected');
}

// The dashboard is no taller than the window below its top.
function SetHeight() {
    $('.Heightclass').css({ 'max-height': $(window).height() - $('.Heightclass').offset().top, 'overflow-y': 'auto' });
}

// The list scrolls within the window, leaving room for the count badges below it.
function SetInnerHeight() {
    $('.InnerHeight').css('max-height', Math.max(150, $(window).height() - $('.InnerHeight').offset().top - 130));
}

// The list's scroll position is kept in hidScrollHeight, which goes back with each postback.
function scrolls() {
    $('.InnerHeight').off('scroll.keep').on('scroll.keep', function () { $('#hidScrollHeight').val(this.scrollTop); });
}

function SetScroll() {
    $('.InnerHeight').scrollTop($('#hidScrollHeight').val() || 0);
}

// The list is one page, sized to the window, that keeps its scroll position.
function SetPagination() {
    SetHeight();
    SetInnerHeight();
    scrolls();
    SetScroll();
}

function DatePickers() {
    $('.datepick').datepicker({ dateFormat: 'dd/mm/yy' });
}

// The All, IP and OP buttons: the choice goes to hidCuripop and its radio button.
function SetType(code, radio) {
    ServerControl('hidCuripop').val(code);
    ServerControl(radio).prop('checked', true);
    SearchData();
}

// A picker's OK: the checked codes, each quoted and comma-terminated, go to its hidden field.
function PickerOk(button, field) {
    var codes = '';
    $(button).closest('.divNurseStationSel').find('li').each(function () {
        if ($(this).find(':checkbox').prop('checked'))
            codes += "'" + $(this).attr('data-nscode') + "',";
    });
    ServerControl(field).val(codes);
    SearchData();
}

var summaryBadges = { vvipsub: 'RadVVIPSum', vipSub: 'radVIPSum', HPSub: 'radHPSum', IPSUB: 'RadIp', OPSUB: 'RadOP', emrgSUB: 'radEmerg' };

$(function () {
    DatePickers();
    // Bound on the document, so that they hold for the content that each postback brings.
    $(document)
        .on('click', "[id$='_TypeAllButton']", function () { SetType('ALL', 'RadMainAll'); })
        .on('click', "[id$='_TypeIPButton']", function () { SetType('I', 'radIPMain'); })
        .on('click', "[id$='_TypeOPButton']", function () { SetType('O', 'RadOPMain'); })
        .on('click', '.SummaryCount, .SummaryNote', function () {
            var radio = 'RadAll';
            for (var badge in summaryBadges)
                if ($(this).hasClass(badge))
                    radio = summaryBadges[badge];
            ServerControl(radio).prop('checked', true);
            SearchData();
        })
        .on('click', '.divNStations_lblText', function () { ServerControl('divNurstations').toggle(); })
        .on('click', '.divProcedures_lblText', function () { ServerControl('divNurseStationSel').toggle(); })
        .on('change', '#ChkNAll, #ChkAll', function () {
            $(this).closest('.divNurseStationSel').find('li :checkbox').prop('checked', this.checked);
        })
        .on('click', '.divNurseStationSel li a', function (e) {
            if (!$(e.target).is(':checkbox')) {
                e.preventDefault();
                var box = $(this).find(':checkbox');
                box.prop('checked', !box.prop('checked'));
            }
        })
        .on('click', '#btnNOk', function () { PickerOk(this, 'hidNurSations'); })
        .on('click', '#btnNurseOk', function () { PickerOk(this, 'hdnNSCode'); })
        .on('click', '#btnNClose, #imgNClose, #btnNurseClose, #imgNurseClose', function () {
            $(this).closest('.divNurseStationSel').hide();
        })
        .on('change', "[id$='_txtserpattype']", function () { ServerControl('hidptype').val($.trim(this.value)); });
});
