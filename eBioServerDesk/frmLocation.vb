' Edits one location record in a modal dialog whose mode is set by the caller, which assigns Id
' and the btnSubmit caption before showing it. Submitting either deletes the record by Id or adds
' or updates it through LocationManagement, then shows the message placed in the error object; an
' empty message counts as success.
Imports eBioServerLibrary.Data
Imports eBioServerLibrary.Manage
Public Class frmLocation
    Public Id As String
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSubmit_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmit.Click
        Dim objLocation As New eBioServerLibrary.Data.Master.Location
        Dim objError As New eBioServerLibrary.Data.Common.ErrorObj
        objLocation.Id = Id
        ' Single quotes are removed rather than escaped, so a code typed as O'Neil is saved as
        ' ONeil.
        objLocation.Code = Trim(txtCode.Text).Replace("'", "")
        objLocation.Description = Trim(txtDescription.Text).Replace("'", "")
        ' The button caption is the mode switch: "Delete" deletes, and any other caption ("Add" or
        ' "Edit") goes to add or update.
        If btnSubmit.Text = "Delete" Then
            LocationManagement.DeleteLocation(Id, objError)
            If objError.Message <> "" Then
                MessageBox.Show(objError.Message)
            Else
                MessageBox.Show("Location Deleted Successfully.")
                ' Only a successful delete closes the dialog; after an add or update it stays
                ' open.
                Me.Close()
            End If
        Else
            Dim strText As String = "Updated"
            ' An Id of "0" marks a new record, as set by the Add menu in frmLocations.
            If objLocation.Id = "0" Then
                strText = "Added"
            End If
            LocationManagement.AddUpdateLocation(objLocation, objError)
            If objError.Message <> "" Then
                MessageBox.Show(objError.Message)
            Else
                MessageBox.Show("Location " & strText & " Successfully.")
            End If
        End If

    End Sub

    Private Sub frmLocation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
