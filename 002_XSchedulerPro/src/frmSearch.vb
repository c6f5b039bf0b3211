''' <summary>
''' Filters the main form's scheduler appointments by keyword. The combo box handler records which
''' field to match, starting as Subject. The search button builds a Like filter from that field and
''' the keyword, applies it to frmMain's appointment storage, and reports the result through
''' dialogs.
''' </summary>
Public Class frmSearch

    Dim SelectedField As String = "Subject"

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            If txtKeywords.Text <> String.Empty Then
                ' Doubling single quotes keeps the keyword inside the literal, so O'Brien yields
                ' Subject Like '%O''Brien%'.
                frmMain.SchedulerStorage1.Appointments.Filter = String.Format("{0} Like '%{1}%'", SelectedField, txtKeywords.Text.Replace("'", "''"))
                ApplicationSettings.DisplayDialog(String.Format("The search for {0} is complete. If you want to reset the schedule just click refresh.", txtKeywords.Text), MessageBoxIcon.Information)
            Else 'No Text Check
                ApplicationSettings.DisplayDialog("Please Enter Keyword To Match The Appointment Subject", MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            ApplicationSettings.DisplayDialog("There was an error while attempting to search. Please try again later.", MessageBoxIcon.Warning)
        End Try

    End Sub


    Private Sub cboSearchFields_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSearchFields.SelectedValueChanged
        Try
            ' An empty selection keeps the previously chosen field.
            If cboSearchFields.Text <> String.Empty Then
                SelectedField = cboSearchFields.Text
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
