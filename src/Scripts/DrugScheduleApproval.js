// Client script of the brought drug approval page (EMR/DrugScheduleApproval.aspx): the functions that
// the server's scripts and the controls' attributes call, and the dialogs' behaviour.
var dialogShown = false;
var rejectRow = null;

function pageModule() {
    return ($('meta[name=page-module]').attr('content') || '').trim();
}

// A server control by its ID, inside a row (or any other scope).
function field(scope, id) {
    return $(scope).find('[name$="$' + id + '"]');
}

function footer(id) {
    return field('#trFooterSchedule', id);
}

// "8:5 pm", "08.05PM" ... as "08:05 PM"; null when it is no time.
function normalTime(text) {
    var m = /^\s*(\d{1,2})[:.](\d{1,2})\s*([AaPp])\.?[Mm]?\.?\s*$/.exec(text || '');
    if (!m || +m[1] < 1 || +m[1] > 12 || +m[2] > 59) return null;
    return ('0' + +m[1]).slice(-2) + ':' + ('0' + +m[2]).slice(-2) + ' ' + m[3].toUpperCase() + 'M';
}

function ShowDialog() {
    dialogShown = true;
    $('#divAlldataOverlay, #divDrugSchedule').show();
}

function CloseDialog() {
    dialogShown = false;
    $('#divDrugSchedule, #divAlldataOverlay, #Div_DosageTimeTable, #DivReject, #divInsulDropOverlay').hide();
    $('#hdnListDisplay').val('N');
}

function ShowError(kind, text) {
    $('#spnMessage').attr('class', kind).text(kind + ': ' + text);
}

function scrolltbl() {
    $('#updPanel1 > div:first').css({ 'max-height': Math.max($(window).height() - 140, 200) + 'px' });
}

function numDotOnly(e) {
    var key = e.which || e.keyCode;
    return key < 32 || (key >= 48 && key <= 57) || key === 46;
}

// A once-only drug is given on one day.
function CheckOnceOnly() {
    var once = footer('chk_FooterOneTime').prop('checked');
    if (once) {
        footer('txt_FooterDay').val('1');
        footer('cmdPeriodType').val('D');
    }
    footer('txt_FooterDay').prop('readonly', once);
}

function SetTimePicker() {
    $('[name$="$txt_FooterTime"], .txt_FooterFreqTime, .InsulDoseTime').attr('placeholder', 'hh:mm AM')
        .off('change.time').on('change.time', function () {
            var time = normalTime(this.value);
            if (time) this.value = time;
            else ShowError('Warning', 'Enter the time as hh:mm AM');
        });
}

function FrequenctSetDiv() {
    $('#Div_DosageTimeTable').show();
    SetTimePicker();
}

// The insulin/drop dialog sits outside the update panel: it is filled here from the footer.
function InsulDropFrequenctSetDiv() {
    var times = [];
    try {
        times = JSON.parse(footer('hdn_FooterDoseTime').val() || '[]');
    } catch (e) { }
    $('#txtinsulDropDosage').val(footer('txt_FooterDosage').val());
    var table = $('<table class="GridTable"><tr class="GridHeader"><th>No</th><th>Time</th><th>Delete</th></tr></table>');
    $.each(times, function (i, time) { addInsulDropTime(table, time); });
    table.append('<tr class="InsulDropNew"><td></td><td><input type="text" id="txtInsulDropNewTime" placeholder="hh:mm AM" /></td>' +
        '<td><img src="../Img/add_fd.png" id="imgInsulDropAdd" class="NewButton" title="Add Time" alt="Add" /></td></tr>');
    $('#divInsulDropTimes').empty().append(table);
    $('#divInsulDropOverlay').show();
    SetTimePicker();
}

function addInsulDropTime(table, time) {
    var row = $('<tr class="InsulDropTime"><td class="InsulDropNo"></td><td><input type="text" class="InsulDoseTime" /></td>' +
        '<td><img src="../Img/Clear.png" class="NewButton InsulDropDelete" title="Delete Time" alt="Delete" /></td></tr>');
    row.find('input').val(time);
    var last = table.find('tr.InsulDropNew');
    if (last.length) last.before(row); else table.append(row);
    renumberInsulDropTimes(table);
}

function renumberInsulDropTimes(table) {
    table.find('td.InsulDropNo').each(function (i) { $(this).text(i + 1); });
}

// Mono's HtmlSelect drops its parsed options when the footer is data bound: the footer's selects get
// them again here, set to the edited row's values.
function restoreOptions(id, rowId, options) {
    var select = footer(id);
    if (!select.length || select.find('option').length) return;
    $.each(options, function (value, text) { select.append($('<option />').val(value).text(text)); });
    var row = field('#tblDrugSchedule', 'hdnItemId').filter(function () { return this.value === footer('hdn_FooterItemSlno').val(); }).closest('tr');
    select.val(field(row, rowId).val() || select.find('option').eq(0).val());
}

// Attaches the rows' behaviour; the rows are new after each partial postback.
function ResetRepeaters() {
    restoreOptions('cmdPeriodType', 'hdnPeriodType', { H: 'Hours', D: 'Days', W: 'Weeks', M: 'Months' });
    restoreOptions('sel_FooterStatus', 'hdnStatus', { 'Continue': 'Continue', 'Stop': 'Stop', 'Stop After Course': 'Stop After Course' });
    var verification = pageModule() === 'PB';
    $('.ClsVerify').toggle(verification);
    $('.ClsApproval').toggle(!verification);
    $('[name$="$hdnReject"]').off('click.row').on('click.row', function () {
        var row = $(this).closest('tr');
        if (!this.checked) {
            field(row, 'hdnRejectRemarks').val('');
            return;
        }
        rejectRow = row;
        field(row, 'hdnVerify').prop('checked', false);
        $('#lblrejecthead').text('Reason for rejecting ' + field(row, 'hdnMedName').val());
        $('#txtRejectReason').val(field(row, 'hdnRejectRemarks').val());
        $('#DivReject').show();
        $('#txtRejectReason').focus();
    });
    $('[name$="$hdnVerify"]').off('click.row').on('click.row', function () {
        var row = $(this).closest('tr');
        if (this.checked && field(row, 'hdnReject').prop('checked')) {
            field(row, 'hdnReject').prop('checked', false);
            field(row, 'hdnRejectRemarks').val('');
        }
    });
    $('[id=ImgRejRemarks]').off('click.row').on('click.row', function () {
        ShowError('Info', 'Reject reason: ' + field($(this).closest('tr'), 'hdnRejectRemarks').val());
    });
    SetTimePicker();
}

function closeReject(ok) {
    var reason = $('#txtRejectReason').val().trim();
    if (ok && !reason) {
        ShowError('Warning', 'Reject reason cannot be blank');
        return;
    }
    if (ok) field(rejectRow, 'hdnRejectRemarks').val(reason);
    else field(rejectRow, 'hdnReject').prop('checked', false);
    $('#DivReject').hide();
}

$(function () {
    $('#DivReject').append('<div class="ButtonBar"><input type="button" id="btnRejectOk" class="NewButton" value="OK" /> ' +
        '<input type="button" id="btnRejectCancel" class="NewButton" value="Cancel" /></div>');
    $(document).on('click', '#btnRejectOk', function () { closeReject(true); });
    $(document).on('click', '#btnRejectCancel', function () { closeReject(false); });
    $(document).on('click', '#BtnSchClose', function (e) {
        e.preventDefault();
        CloseDialog();
    });
    $('#btnInsulDropOk').on('click', function () { $('#btnAppendInsulDropFreqData').click(); });
    $('#btnInsulDropCancel').on('click', function () { $('#divInsulDropOverlay').hide(); });
    $('#divInsulDropTimes').on('click', '.InsulDropDelete', function () {
        var table = $(this).closest('table');
        $(this).closest('tr').remove();
        renumberInsulDropTimes(table);
    });
    $('#divInsulDropTimes').on('click', '#imgInsulDropAdd', function () {
        var time = normalTime($('#txtInsulDropNewTime').val());
        if (!time) {
            ShowError('Warning', 'Enter the time as hh:mm AM');
            return;
        }
        addInsulDropTime($(this).closest('table'), time);
        $('#txtInsulDropNewTime').val('');
        SetTimePicker();
    });
    // OK of the insulin/drop dialog: its times and dosage go back to the footer.
    $('#btnAppendInsulDropFreqData').on('click', function () {
        var times = $('#divInsulDropTimes .InsulDoseTime').map(function () { return normalTime(this.value) || ''; }).get();
        if (!times.length || times.indexOf('') >= 0) {
            ShowError('Warning', 'Enter each time as hh:mm AM');
            return;
        }
        footer('hdn_FooterDoseTime').val(JSON.stringify(times));
        footer('txt_FooterDosage').val($('#txtinsulDropDosage').val());
        $('#divInsulDropOverlay').hide();
    });
    if (window.Sys && Sys.WebForms) {
        var requests = Sys.WebForms.PageRequestManager.getInstance();
        requests.add_beginRequest(function () { dialogShown = false; });
        requests.add_endRequest(function () {
            setTimeout(function () {
                if (!dialogShown) CloseDialog();
                ResetRepeaters();
            }, 0);
        });
    }
    ResetRepeaters();
});
