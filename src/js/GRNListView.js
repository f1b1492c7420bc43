// The GRN list page's own script. Mono renders the server fields' ids with a ctl00_ prefix, so they are found by
// id suffix ([id$=...]).

// The Page Visibility API names the page's head script reads.
var hidden, visibilityChange;
if (typeof document.hidden !== 'undefined') {
    hidden = 'hidden';
    visibilityChange = 'visibilitychange';
}

// The GRN, temporary GRN and print screens belong to the wider store module, not to this project.
var GRNScreens = { grn: 'GRN.aspx', tempgrn: 'TempGRN.aspx', print: 'GRNPrint.aspx' };

function OpenScreen(page, serial, mode) {
    window.location.href = page + '?SlNo=' + encodeURIComponent(serial) + '&Mode=' + mode;
}

// Opens the note of that serial on the GRN or temporary GRN screen (as hdnGRNId says), in mode E (edit) or V (view).
function callGrn(serial, mode) {
    OpenScreen($('[id$=hdnGRNId]').val() === 'tempgrn' ? GRNScreens.tempgrn : GRNScreens.grn, serial, mode);
}

function GetSearchDate(blockAdd, today) {
    if (blockAdd === 'Y') {
        $('[id$=btnNew]').hide();
    }
}

function ConfirmMsger(storeCounter) {
    if ($.trim(storeCounter) === '') {
        ShowError('Warning', 'No store counter is selected');
    }
}

// Rounds the amounts to the hospital's inventory decimals.
function DecimalPlaceRounding() {
    $(function () {
        var decimals = parseInt($('[id$=hdnInveDecimal]').val(), 10) || 0;
        $('.roundIt').each(function () {
            var amount = parseFloat($.trim($(this).text()));
            if (!isNaN(amount)) {
                // Rounded in decimal notation, so that 55.555 gives 55.56 and not the binary 55.55.
                $(this).text(Number(Math.round(amount + 'e' + decimals) + 'e-' + decimals).toFixed(decimals));
            }
        });
    });
}

function Search() {
    $('[id$=btnShow]').click();
}

// Binds the list's handlers afresh after each load; they are bound to the document, so they hold for rows that a
// later (partial) postback brings.
function SetDataTable() {
    $(function () {
        // The head script clicks #btnCounterChange when the page is shown again.
        $('[id$=_btnCounterChange]').attr('id', 'btnCounterChange');
        $(document).off('.grnlist')
            .on('click.grnlist', '#btnCounterChange', function () {
                this.value = new Date().getTime();
                __doPostBack(this.name, '');
            })
            .on('click.grnlist', '#spnGRN', function () { $('[id$=btnGRNSearch]').click(); })
            .on('click.grnlist', '#spnTempGRN', function () { $('[id$=btnTempGRNSearch]').click(); })
            .on('click.grnlist', '.Canceled', function () { $('[id$=radCancelled]').prop('checked', true); Search(); })
            .on('click.grnlist', '.Total', function () { $('[id$=radTotal]').prop('checked', true); Search(); })
            .on('change.grnlist', '[id$=txtItemSearch]', function () { $('[id$=hdnItemcode]').val($.trim(this.value)); })
            .on('change.grnlist', '[id$=txtsup]', function () { $('[id$=hdnsucode]').val($.trim(this.value)); })
            .on('click.grnlist', '.btnEdit, .btnEdit1', function () {
                // The server titles the button "Click to View" where the user lacks the edit right too; that is read
                // from the button, as hdnGRNeditRight is not rendered with the temporary list.
                var editable = $(this).hasClass('btnEdit') && $(this).attr('title') !== 'Click to View';
                callGrn($(this).attr('data-GrcSlNo'), editable ? 'E' : 'V');
                return false;
            })
            .on('click.grnlist', '.btnPrint', function () { OpenScreen(GRNScreens.print, $(this).attr('data-pucslno'), 'P'); })
            .on('click.grnlist', '[id$=btnNew]', function () {
                OpenScreen($('[id$=hdnseltype]').val() === 'TGRN' ? GRNScreens.tempgrn : GRNScreens.grn, '', 'N');
            });
    });
}
