' Lists locations in a grid and opens frmLocation as a modal dialog to add, edit or delete one.
' Each menu handler builds a fresh dialog, setting its caption, submit text, Id and whether Code
' is editable. It then shows the dialog, disposes it and reloads the grid so changes appear. Edit
' and delete first copy the selected row's Id, Code and Description into the dialog, and after
' reloading they try to reselect the row with the same Id.
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Manage
Public Class frmLocations
    Private Sub frmLocations_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadGrid()
    End Sub
    Private Sub LoadGrid()
        Dim objError As New eBioServerLibrary.Data.Common.ErrorObj
        Dim dt As New DataTable

        ' The grid is bound only when no error message comes back; on error it keeps whatever data
        ' it already showed.
        LocationManagement.GetLocationsByUserId(dt, "", "", objError, " asc")
        If objError.Message = "" Then
            dgLocations.DataSource = dt
        End If
    End Sub

    Private Sub AddToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddToolStripMenuItem.Click
        Dim objfrmLocation As New frmLocation
        objfrmLocation.btnSubmit.Text = "Add"
        objfrmLocation.Text = "Add Location"
        ' "0" tells frmLocation that this is a new record, so it reports "Added".
        objfrmLocation.Id = "0"
        ' Code can be typed only when adding; edit and delete lock it.
        objfrmLocation.txtCode.Enabled = True
        objfrmLocation.ShowDialog()
        objfrmLocation.Dispose()
        LoadGrid()
    End Sub

    Private Sub EditToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditToolStripMenuItem.Click
        Dim objfrmLocation As New frmLocation
        objfrmLocation.btnSubmit.Text = "Edit"
        objfrmLocation.Text = "Edit Location"
        objfrmLocation.txtCode.Enabled = False
        LoadForm(objfrmLocation)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim objfrmLocation As New frmLocation
        objfrmLocation.btnSubmit.Text = "Delete"
        objfrmLocation.Text = "Delete Location"
        objfrmLocation.txtCode.Enabled = False
        LoadForm(objfrmLocation)
    End Sub

    Private Sub LoadForm(objfrmLocation As frmLocation)
        ' Without a selected row there is no Id to pass, so the dialog is never shown.
        If dgLocations.SelectedRows.Count = 0 Then
            MessageBox.Show("Please Select the Record", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The row is taken from the first selected cell, so when several rows are selected it uses
        ' whichever cell comes first in SelectedCells.
        objfrmLocation.Id = dgLocations.Rows(dgLocations.SelectedCells(0).RowIndex).Cells("Id").Value
        Try
            ' If a cell value cannot be assigned to Text, for example DBNull, the exception is
            ' swallowed and the textbox stays empty.
            objfrmLocation.txtCode.Text = dgLocations.Rows(dgLocations.SelectedCells(0).RowIndex).Cells("Code").Value
        Catch ex As Exception

        End Try

        Try
            objfrmLocation.txtDescription.Text = dgLocations.Rows(dgLocations.SelectedCells(0).RowIndex).Cells("Description").Value
        Catch ex As Exception

        End Try

        ' ShowDialog blocks until the dialog closes; the dialog's Id field is still read after
        ' Dispose to find the row again.
        objfrmLocation.ShowDialog()
        objfrmLocation.Dispose()
        LoadGrid()
        ' 0 doubles as "not found", so a match in the first row is handled like no match and the
        ' grid keeps its default selection; the loop keeps the last matching row.
        Dim RowIdentifier As Integer = 0
        For Each row As DataGridViewRow In dgLocations.Rows
            If objfrmLocation.Id = row.Cells("Id").Value Then
                RowIdentifier = row.Index
            End If

        Next
        If RowIdentifier <> 0 Then
            dgLocations.Rows(RowIdentifier).Selected = True
        End If
    End Sub
End Class
