/* Browser side of the quotation page: look-up lists, the footer line's amounts, date picker, buttons and keys.
   Every handler is bound on document, so it keeps working after UpdatePanel's partial postbacks. */

// A field of the footer (entry) line of the item repeater: it is the last one rendered with that id.
function footer(name) {
    return $('[id^=RptQuotationItems_][id$=_' + name + ']').last();
}

function footerNum(name) {
    return parseFloat(footer(name).val()) || 0;
}

function ShowError(kind, message) {
    var box = $('#divShowError');
    if (!box.length) {
        box = $('<div id="divShowError"></div>').appendTo('body').click(function () { $(this).hide(); });
    }
    box.attr('class', 'LGShadow LGBorder Msg' + kind).text(kind + ': ' + message).show();
}

function lookupBox() {
    var box = $('#divLookup');
    if (!box.length) {
        box = $('<div id="divLookup" class="LookupList"></div>').appendTo('body');
    }
    return box;
}

function hideLookup() {
    $('#divLookup').hide();
}

var lookupTimer;
function lookup(input, paramData) {
    clearTimeout(lookupTimer);
    lookupTimer = setTimeout(function () {
        paramData.sFilter = input.value;
        PageMethods.LoadAjax(paramData, function (html) {
            var at = $(input).offset();
            lookupBox().html(html).css({ left: at.left, top: at.top + $(input).outerHeight() }).show();
        });
    }, 250);
}

function InsertSupplier(name, code) {
    $('#txtSupplier').val(name);
    $('#hidSupplier').val(code);
    hideLookup();
}

function InsertManufacturer(name, code) {
    footer('txtmanufacturer').val(name);
    footer('hidmanufCode').val(code);
    hideLookup();
}

function SelectMedicine(desc, itCode, alias, catAlias, catCode, qoh, purType, lpRate, originalMrp, unitAlias, unitCode, mfDesc,
        freType, stockable, batchRqd, mrpType, itcPurType, itcFreType, mrp, itnLpRate, mfCode) {
    var decode = function (s) { return decodeURIComponent(s.replace(/\+/g, ' ')); };
    footer('txtItemName').val(desc);
    footer('hidItemCode').val(decode(itCode));
    footer('txtmedCategory').val(catAlias);
    footer('hidmedCatCode').val(decode(catCode));
    footer('txtmanufacturer').val(mfDesc);
    footer('hidmanufCode').val(mfCode || '');
    footer('cmbQtyType').val(itcPurType);
    footer('cmbFreeType').val(itcFreType);
    footer('txtRate').val(itnLpRate);
    footer('txtMrp').val(mrp);
    hideLookup();
    calcLine();
}

function SelectMedicineCode() {
    SelectMedicine.apply(this, arguments);
}

function InsertTaxes(desc, code, ctrlId, purPercent, mrpPercent, freeQtyTax, salePercent) {
    $('#' + ctrlId).val(desc);
    footer('hidTaxName').val(desc);
    footer('hidTaxid').val(code);
    footer('hidTaxPurPercent').val(purPercent);
    footer('hidMrpTaxPercent').val(mrpPercent);
    footer('hidFreeQtyTax').val(freeQtyTax);
    footer('hidTaxbased').val($('#hidTaxBasedOn').val() == 'M' ? 'M' : 'P');
    hideLookup();
    calcLine();
}

// Tax of the footer line: on the rate, or on the MRP when the tax is MRP-based; free quantity too where the tax says so.
function calcTax() {
    var qty = footerNum('txtQuantity');
    if (footer('hidFreeQtyTax').val() == 'Y') {
        qty += footerNum('txtFreeQty');
    }
    var tax = footer('hidTaxbased').val() == 'M'
        ? footerNum('txtMrp') * qty * footerNum('hidMrpTaxPercent') / 100
        : footerNum('txtRate') * qty * footerNum('hidTaxPurPercent') / 100;
    footer('taxAmount').val(tax.toFixed(2));
}

function calcdispercent() {
    footer('txtDiscountAmount').val((footerNum('txtRate') * footerNum('txtQuantity') * footerNum('txtDiscPercent') / 100).toFixed(2));
}

function calcLine() {
    calcTax();
    calcdispercent();
}

function CheckMrp() {
    if (footerNum('txtMrp') < footerNum('txtRate')) {
        ShowError('Warning', 'MRP is below the purchase rate');
    }
}

function numOnly(e) {
    var key = e.which || e.keyCode, box = e.target || e.srcElement;
    if (key < 32) return true;
    if (key == 46) return box.value.indexOf('.') < 0;
    return key >= 48 && key <= 57;
}

function NewCal(id, format) {
    $('#' + id).datepicker({ dateFormat: 'dd/mm/yy' }).datepicker('show');
}

function showTerms() {
    if ($('#hidSupplier').val() == '') {
        ShowError('Warning', 'Select a supplier first');
        return;
    }
    PageMethods.LoadAjax({ Type: 'SupplierTermsConditions', SupCode: $('#hidSupplier').val() }, function (html) {
        var box = $('#divTerms');
        if (!box.length) {
            box = $('<div id="divTerms" class="LGShadow LGBorder"><div class="LYFtop"><b>Terms and Conditions</b>' +
                ' <a href="javascript:void(0)" onclick="$(\'#divTerms\').hide()">[x]</a></div><div class="Terms"></div></div>').appendTo('body');
        }
        box.find('.Terms').html(html || 'No terms and conditions');
        box.show();
    });
}

$(document).on('keyup', '#txtSupplier', function (e) {
    if (e.which == 27) return hideLookup();
    $('#hidSupplier').val('');
    lookup(this, { Type: 'Supplier' });
});

$(document).on('keyup', '[id$=_txtItemName]', function (e) {
    if (this.readOnly) return;
    if (e.which == 27) return hideLookup();
    footer('hidItemCode').val('');
    lookup(this, { Type: 'ItemName', SupCode: $('#HidSupplierBasedItem').val() == 'Y' ? $('#hidSupplier').val() : '' });
});

$(document).on('keyup', '[id$=_txtTax]', function (e) {
    if (e.which == 27) return hideLookup();
    footer('hidTaxid').val('');
    footer('hidTaxPurPercent').val(0);
    footer('hidMrpTaxPercent').val(0);
    calcLine();
    lookup(this, { Type: 'Taxes', CtrlId: this.id });
});

$(document).on('keyup change', '[id$=_txtQuantity], [id$=_txtFreeQty], [id$=_txtRate], [id$=_txtMrp], [id$=_txtDiscPercent]', function () {
    if (!this.readOnly) calcLine();
});

$(document).on('click', '#BtnViewTerms', showTerms);
$(document).on('click', '#CloseButton', function () { Close(); });
$(document).on('click', '#BTNprint', function () { window.print(); });
$(document).on('click', function (e) {
    if (!$(e.target).closest('#divLookup').length) hideLookup();
});

// Alt+S Save, Alt+N New, Alt+O Close, Alt+L Delete, Alt+P Print, as the buttons' labels say.
$(document).on('keydown', function (e) {
    if (!e.altKey) return;
    var id = { 83: 'btnSave', 78: 'BtnNew', 79: 'CloseButton', 76: 'BtnDeleteQuo', 80: 'BTNprint' }[e.which];
    var button = id && document.getElementById(id);
    if (button && !button.disabled) {
        e.preventDefault();
        button.click();
    }
});
