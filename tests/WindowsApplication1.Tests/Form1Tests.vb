' Each test opens Form1 as the program does, with the shipped Metro-Alcon.isl in the working folder.
Public Class Form1Tests

    ''' <summary>
    ''' Expected back colour of a shaded row; the tests compare each row's inherited style to it, so
    ''' it must match the colour the form's handler sets.
    ''' </summary>
    Private Shared ReadOnly Shade As Color = ColorTranslator.FromHtml("#B9F6CA")

    Private Shared Function OpenForm1() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' PerformClick runs the button's handler before returning, so the grid is already bound; the
    ''' cast works because the grid control derives from DataGridView.
    ''' </summary>
    Private Shared Function GetData(form As Form1) As DataGridView
        DirectCast(form.Controls("Button1"), Button).PerformClick()
        Return DirectCast(form.Controls("UltraGrid1"), DataGridView)
    End Function

    <Fact>
    Public Sub StartOpensForm1WithItsGridAndGetDataButton()
        Using form = OpenForm1()
            Assert.True(form.Visible)
            Assert.IsType(Of Infragistics.Win.UltraWinGrid.UltraGrid)(form.Controls("UltraGrid1"))
            Assert.Equal("GetData", form.Controls("Button1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub GetDataFillsTheGridWithTwentyOneRows()
        Using form = OpenForm1()
            Dim grid = GetData(form)
            Assert.Equal(21, grid.Rows.Count)
            ' The boxed values are compared, so the literals are Long: the column must hold Int64,
            ' and a boxed Integer 3 would not equal it.
            Assert.Equal(3L, grid.Rows(3).Cells("First").Value)
            Assert.Equal(31L, grid.Rows(3).Cells("Second").Value)
        End Using
    End Sub

    <Fact>
    Public Sub GetDataShadesTheRowsWhoseFirstIsAMultipleOfThree()
        Using form = OpenForm1()
            For Each row As DataGridViewRow In GetData(form).Rows
                ' A row is shaded exactly when its index is a multiple of three, so index 3 is
                ' shaded and indexes 4 and 5 are not; InheritedStyle includes the row's
                ' DefaultCellStyle.
                Assert.Equal(row.Index Mod 3 = 0, row.InheritedStyle.BackColor = Shade)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Binds a table that has only a Second column, so the form's row handler must leave such rows
    ''' unshaded instead of failing on the missing column.
    ''' </summary>
    <Fact>
    Public Sub RowsWithoutAFirstColumnAreShownAndNotShaded()
        Using form = OpenForm1()
            Dim table As New DataTable()
            table.Columns.Add("Second", GetType(Long))
            table.Rows.Add(0L)
            table.Rows.Add(31L)
            Dim ds As New DataSet
            ds.Tables.Add(table)
            Dim grid = DirectCast(form.Controls("UltraGrid1"), Infragistics.Win.UltraWinGrid.UltraGrid)
            ' The DataSource setter also picks the DataSet's first table as DataMember, so both
            ' rows appear.
            grid.DataSource = ds
            Assert.Equal(2, grid.Rows.Count)
            For Each row As DataGridViewRow In grid.Rows
                Assert.NotEqual(Shade, row.InheritedStyle.BackColor)
            Next
        End Using
    End Sub
End Class
