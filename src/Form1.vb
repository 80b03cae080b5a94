' Fills a grid with 21 rows of Long pairs on button click and tints rows whose First value is a
' multiple of 3 as the grid initializes each row.
Imports Infragistics.Win.UltraWinGrid

Public Class Form1

    Sub New()
        InitializeComponent()
        Infragistics.Win.AppStyling.StyleManager.Load("Metro-Alcon.isl")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ds As New DataSet

        Dim table As New DataTable()
        table.Columns.Add("First", GetType(Long))
        table.Columns.Add("Second", GetType(Long))
        ' Inclusive bounds give 21 rows; for example, row 3 holds 3 and 31.
        For I As Integer = 0 To 20
            Dim r = table.NewRow
            r(0) = I
            r(1) = I * 10 + 1
            table.Rows.Add(r)
        Next

        ds.Tables.Add(table)

        Me.UltraGrid1.DataSource = ds
    End Sub


    Protected Overridable Sub UltraGrid1_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid1.InitializeRow
        ' Exists guards bands without a First column; rows 0, 3 ... 18 match.
        If e.Row.Cells.Exists("First") AndAlso e.Row.Cells("First").Value Mod 3 = 0 Then
            e.Row.Appearance.BackColor = Drawing.ColorTranslator.FromHtml("#B9F6CA")
        End If
    End Sub

End Class
