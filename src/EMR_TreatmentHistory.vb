' Code-behind of ~/EMR/TreatmentHistory.aspx: loads the patient named by the PatientID query
' parameter from the EMR database and fills the page's title, sections and vitals tables.
Public Class EMR_TreatmentHistory
    Inherits System.Web.UI.Page

    Protected Head1 As HtmlHead
    Protected spTitle As HtmlGenericControl
    Protected divTreatmentHistory As HtmlGenericControl
    Protected divVitals As HtmlGenericControl
    Protected divTreatmentHistoryRadiology As HtmlGenericControl
    Protected divRadiologyTreatmentHistory As HtmlGenericControl
    Protected divTreatmentHistoryLab As HtmlGenericControl
    Protected divLabTreatmentHistory As HtmlGenericControl
    Protected rptVitals1 As Repeater
    Protected rptVitals2 As Repeater
    Protected rptVitals3 As Repeater
    Protected frmPrintPreview As HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' A missing PatientID becomes an empty string, so the bound parameter is never null and
        ' simply matches no rows.
        Dim patientId As String = If(Request.QueryString("PatientID"), "")
        Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString)
            connection.Open()
            Dim patient As DataTable = Query(connection, "SELECT patient_id, patient_name FROM patient WHERE patient_id = @id", patientId)
            ' The title is set only when a patient row matches; otherwise the span keeps its
            ' markup value.
            If patient.Rows.Count > 0 Then
                ' For example, the name Jane Doe with ID T1 gives the title "Jane Doe (T1)".
                spTitle.InnerText = patient.Rows(0)("patient_name") & " (" & patient.Rows(0)("patient_id") & ")"
            End If
            ' The column order matters: EntriesHtml reads the first column as the date, the last
            ' as the recorder and everything between as text.
            divTreatmentHistory.InnerHtml = EntriesHtml(Query(connection, "SELECT ent_date, diagnosis, treatment, username FROM treatment WHERE patient_id = @id ORDER BY ent_date DESC", patientId))
            ' The three repeaters share this one newest-first table, and each renders its own
            ' columns from the same rows.
            Dim vitals As DataTable = Query(connection, "SELECT * FROM vitals WHERE patient_id = @id ORDER BY ent_date DESC", patientId)
            For Each repeater As Repeater In New Repeater() {rptVitals1, rptVitals2, rptVitals3}
                repeater.DataSource = vitals
                repeater.DataBind()
            Next
            divTreatmentHistoryRadiology.InnerHtml = EntriesHtml(Query(connection, "SELECT ent_date, examination, report, username FROM radiology WHERE patient_id = @id ORDER BY ent_date DESC", patientId))
            ' concat_ws joins result and unit with a space and skips nulls, so '5.4' and 'mmol/L'
            ' become one middle cell, "5.4 mmol/L".
            divTreatmentHistoryLab.InnerHtml = EntriesHtml(Query(connection, "SELECT ent_date, test_name, concat_ws(' ', result, unit), username FROM lab WHERE patient_id = @id ORDER BY ent_date DESC", patientId))
        End Using
    End Sub

    Private Shared Function Query(ByVal connection As NpgsqlConnection, ByVal sql As String, ByVal patientId As String) As DataTable
        Using command As New NpgsqlCommand(sql, connection)
            command.Parameters.AddWithValue("id", patientId)
            Dim table As New DataTable()
            Using adapter As New NpgsqlDataAdapter(command)
                adapter.Fill(table)
            End Using
            Return table
        End Using
    End Function

    ' One table row per entry: the date first, the columns between as text, and the recorder last,
    ' shown the way the vitals rows show them. No rows give no markup.
    Private Shared Function EntriesHtml(ByVal entries As DataTable) As String
        ' The empty string leaves the target div with no content at all.
        If entries.Rows.Count = 0 Then Return ""
        Dim html As New System.Text.StringBuilder("<table class=""EntryTable"" cellpadding=""2"" cellspacing=""0"">")
        For Each row As DataRow In entries.Rows
            ' The first column must hold a non-null date; 2026-03-05 14:30 prints as "05 Mar 2026
            ' 02:30 PM".
            html.Append("<tr><td class=""TableHead"" nowrap=""nowrap"">").Append(CDate(row(0)).ToString("dd MMM yyyy hh:mm tt"))
            ' With four columns this loops over columns 1 and 2 only; HtmlEncode turns "Flu <b>"
            ' into "Flu &lt;b&gt;".
            For column As Integer = 1 To entries.Columns.Count - 2
                html.Append("</td><td class=""TableHead"">").Append(HttpUtility.HtmlEncode(Convert.ToString(row(column))))
            Next
            Dim userName As Object = row(entries.Columns.Count - 1)
            ' A null recorder gives an empty cell; otherwise "DR SMITH" is proper-cased and then
            ' encoded to "By Dr Smith".
            html.Append("</td><td class=""TableHead"" nowrap=""nowrap"">").Append(If(IsDBNull(userName), "", HttpUtility.HtmlEncode("By " & StrConv(userName, VbStrConv.ProperCase)))).Append("</td></tr>")
        Next
        Return html.Append("</table>").ToString()
    End Function
End Class
