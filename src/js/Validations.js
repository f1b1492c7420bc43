// Field checks and messages shared by the store's pages.

// A number box on blur: digits are zero-padded to length; anything else is cleared.
function GetNumber(field, length) {
    var value = $.trim(field.value);
    field.value = /^[0-9]+$/.test(value) ? value.padStart(length, '0') : '';
}

// Shows a warning or error from the server to the user (jquery.blockUI's growl box).
function ShowError(title, message) {
    $.growlUI(title, message, 5000);
}
