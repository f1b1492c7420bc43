// A stand-in for the store's date picker, which is outside code: NewCal(fieldId, format) opens the browser's own
// date input over the read-only date box and writes the chosen day into it as dd/MM/yyyy. ./start serves it from
// src/js beside the page's scripts.
function NewCal(fieldId, format) {
    $('.NewCalPicker').remove();
    var field = $('[id$=' + fieldId + ']');
    var parts = field.val().split('/');
    var picker = $('<input type="date" class="NewCalPicker" />')
        .val(parts.length === 3 ? parts[2] + '-' + parts[1] + '-' + parts[0] : '')
        .css({ position: 'absolute', left: field.offset().left, top: field.offset().top + field.outerHeight(), zIndex: 1000 })
        .appendTo('body')
        .on('change', function () {
            var day = this.value.split('-');
            if (day.length === 3) {
                field.val(day[2] + '/' + day[1] + '/' + day[0]);
            }
            picker.remove();
        });
    picker.focus();
}
