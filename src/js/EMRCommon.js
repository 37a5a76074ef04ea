// Client functions that the EMR pages and their server code call.

// Shows a message to the user; title is 'Warning', 'Info' or 'Error'.
function ShowError(title, message) {
    $('<div></div>').text(message).dialog({
        title: title,
        modal: true,
        buttons: { OK: function () { $(this).dialog('close'); } },
        close: function () { $(this).remove(); }
    });
}

// Opens a date picker on the box that was clicked (or the one named) and writes the day as dd/MM/yyyy.
function NewCal(id, format) {
    var box = (window.event && window.event.target) || document.getElementById(id);
    $(box).datepicker({ dateFormat: 'dd/mm/yy' }).datepicker('show');
}

// Key press filter: lets digits through and nothing else.
function NumbersOnly(e) {
    return /[0-9]/.test(String.fromCharCode(e.which || e.keyCode));
}

// Treatment Area and Side Effects pick from their master lists: a pick writes the name into the box
// and the code into the hidden field beside it; typing after a pick empties the code again.
$(document).on('focus', 'input[id$="txttreatmentarea"], input[id$="txtsideeffects"]', function () {
    var box = $(this), code = box.nextAll('input[type="hidden"]').first();
    if (box.data('ui-autocomplete')) return;
    box.autocomplete({
        source: 'MasterList.ashx?list=' + (this.id.match(/txttreatmentarea$/) ? 'TreatmentArea' : 'SideEffect'),
        minLength: 1,
        select: function (e, ui) { box.val(ui.item.label); code.val(ui.item.code); return false; }
    }).on('input', function () { code.val(''); });
});
