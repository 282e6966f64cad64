// The browser side that the casualty pages call: warnings, the date and time pickers and the entry row's look-ups.

// Shows a warning with its title
function ShowError(title, text) {
    $('<div class="ErrorMessage"></div>').text(text).dialog({
        title: title,
        modal: true,
        buttons: { OK: function () { $(this).dialog('close'); } },
        close: function () { $(this).remove(); }
    });
}

// Shows "Data Saved." for a moment
function ShowSuccess() {
    $('#divSaveMessage').stop(true, true).show().delay(2000).fadeOut('slow');
}

// Shows a warning and puts the focus on the field that it is about
function ValidationWindow(text, fieldId) {
    ShowError('Warning', text);
    $('#' + fieldId).focus();
}

// The called date and time picker ("dd/MM/yyyy hh:mm tt", not before the visit date), the arrival time picker
// ("hh:mm tt") and the entry row's look-ups: once for each rendering of the form, which every postback renders anew
function DrawPicker() {
    if ($('#TxtCalledDateTime').hasClass('hasDatepicker')) {
        return;
    }
    $('#TxtCalledDateTime').datetimepicker({
        dateFormat: 'dd/mm/yy',
        timeFormat: 'hh:mm TT',
        minDate: VisitDate,
        onClose: function (text) {
            $('#HidMinTime').val(text.substr(11));
            SetDateTimePicker();
        }
    });
    $('#TxtArrivedTime').timepicker({ timeFormat: 'hh:mm TT' });
    $('#TxtStaffType, #TxtStaff').change(ChangeTypemandatory);
    InitializeItemControls();
    ChangeTypemandatory();
}

// The arrival time picker's earliest time: the called time that HidMinTime holds ("00:00" when there is none), while
// it is in the morning (after an evening call, the arrival can be in the morning after midnight);
// setting it on a filled field rewrites the field and starts its change check, so it is set on the field emptied
// and the arrival time is put back
function SetDateTimePicker() {
    DrawPicker();
    var minTime = $('#HidMinTime').val(), arrived = $('#TxtArrivedTime').val();
    $('#TxtArrivedTime.hasDatepicker').val('').timepicker('option', 'minTime', isValidTime(minTime) && /AM$/i.test(minTime) ? minTime : null).val(arrived);
}

// Nurses and doctors are looked up by name; the name of another person is typed, and kept as it is
function ChangeTypemandatory() {
    var others = $('#TxtStaffType').val() == 'O';
    $('#TxtStaff.ui-autocomplete-input').autocomplete('option', 'disabled', others);
    if (others) {
        $('#hidFootStaffName').val($('#TxtStaff').val());
    }
}

// True for a time of the form "hh:mm AM" or "hh:mm PM"
function isValidTime(text) {
    return /^(0?[1-9]|1[0-2]):[0-5][0-9] [AP]M$/i.test(text);
}

// True when the time in timeField is not before the time of the called date and time in calledField, or is in the
// morning after an evening call (after midnight)
function MinTimeReached(timeField, calledField) {
    var called = $(calledField).val().substr(11);
    return !isValidTime(called) || minutesOfDay($(timeField).val()) >= minutesOfDay(called) ||
        /PM$/i.test(called) && /AM$/i.test($(timeField).val());
}

function minutesOfDay(time) {
    var parts = /^(\d+):(\d+) ([AP]M)$/i.exec(time);
    return (parts[1] % 12 + (parts[3].toUpperCase() == 'PM' ? 12 : 0)) * 60 + Number(parts[2]);
}
