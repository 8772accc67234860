// Script of the Attendance grid pages. The add/edit form lives in Flyout1; Save and Delete post
// the whole page through the grid's insert/update/delete commands, and the hidden id field
// carries the record's id ("0" for a new record).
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
function OpenForm(idField, id) {
    SetValue(idField, id);
    $id('Lbl_InvalidError').innerHTML = '';
    window['Flyout1'].Open();
    var f = $id('Flyout1');
    f.style.left = (window.pageXOffset + 20) + 'px';
    f.style.top = (window.pageYOffset + 40) + 'px';
    return false;
}
function CloseForm() { window['Flyout1'].Close(); return false; }
function SaveRecord(grid, idField) {
    var g = window[grid];
    if ($id(idField).value == '0') g.executeInsert({}); else g.executeUpdate({});
    return false;
}
function DeleteRecord(grid, idField, id) {
    if (confirm('Delete this record?')) { SetValue(idField, id); window[grid].executeDelete({}); }
    return false;
}
// The grid shows the rows read before its command ran: after a successful change, read them again.
window.addEventListener('load', function () {
    var m = document.querySelector('.grid-message');
    if (m && m.textContent.indexOf('Successfully') >= 0) window.location.replace(window.location.href);
});
