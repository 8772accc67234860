// Script of the Payroll grid pages. The add/edit form lives in Flyout1; Save and Delete post the
// whole page through the grid's insert/delete commands (the pages' InsertRecord handles both add
// and update), and Hdn_Id carries the record's id ("0" for a new record).
function $id(id) { return document.getElementById(id); }
function SetValue(id, value) { var el = $id(id); if (el) el.value = value == null ? '' : value; }
// The cells of the grid row that holds element a, by column header text.
function RowValues(a) {
    var tr = a.closest('tr'), heads = tr.closest('table').tHead.rows[0].cells, v = {};
    for (var i = 0; i < heads.length; i++) v[heads[i].textContent.trim()] = tr.cells[i] ? tr.cells[i].textContent.trim() : '';
    return v;
}
// Sets the lists prefix+'Year', prefix+'Month', prefix+'Day' from "yyyy-MM-dd".
function SetDate(prefix, text) {
    var p = (text || '').split('-');
    if (p.length == 3) { SetValue(prefix + 'Year', p[0]); SetValue(prefix + 'Month', p[1]); SetValue(prefix + 'Day', p[2]); }
}
function SetToday(prefix) { SetDate(prefix, $id('Hdn_Year').value + '-' + $id('Hdn_Month').value + '-' + $id('Hdn_Day').value); }
function OpenForm(id) {
    SetValue('Hdn_Id', id);
    $id('Lbl_InvalidError').innerHTML = '';
    window['Flyout1'].Open();
    return false;
}
function CloseForm() { window['Flyout1'].Close(); return false; }
function SaveRecord() { window['Dg_List'].executeInsert({}); return false; }
function DeleteRecord(id) {
    if (confirm('Delete this record?')) { SetValue('Hdn_Id', id); window['Dg_List'].executeDelete({}); }
    return false;
}
// The grid shows the rows read before its command ran: after a successful change, read them again.
window.addEventListener('load', function () {
    var m = document.querySelector('.grid-message');
    if (m && m.textContent.indexOf('Successfully') >= 0) window.location.replace(window.location.href);
});
