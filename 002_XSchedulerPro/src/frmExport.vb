Public Class frmExport

    ' Handles the export button click event
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click

        ' Check the start date...
        If (DateDiff(DateInterval.Day, DateTime.Parse(dtStartDate.EditValue), DateTime.Now) > 325) Then
            ' Start dates more than 325 days before now are rejected.
            ApplicationSettings.DisplayDialog("Please correct your start date and try again.", MessageBoxIcon.Information)
            Return
        End If

        ' Validate that they have either selected a file to save it to, or have entered a save location...
        If Not (btSaveLocation.EditValue <> String.Empty) Then
            ' A location left as Nothing compares equal to an empty string, so it is rejected too.
            ApplicationSettings.DisplayDialog("Please enter a save location for the exported appointments.", MessageBoxIcon.Information)
            Return
        End If

        ' Start the export process now...
        frmMain.StartExport(dtStartDate.EditValue, dtEndDate.EditValue, btSaveLocation.EditValue)
        ApplicationSettings.DisplayDialog("Appointments Have Been Exported.", MessageBoxIcon.Information)


    End Sub

    Private Sub btSaveLocation_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btSaveLocation.ButtonClick
        Try
            ' Pick the file to export the scheduler items to...
            SaveFileDialog1.Filter = "PDF (*.PDF)|*.PDF"

            SaveFileDialog1.ShowDialog()
            ' Cancelling keeps the last FileName, empty on first use, which the export click
            ' rejects.
            btSaveLocation.EditValue = SaveFileDialog1.FileName

        Catch ex As Exception

        End Try
    End Sub
End Class
