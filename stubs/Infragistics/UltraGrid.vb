' Stand-in for the commercial Infragistics Windows Forms grid: a DataGridView that shows the
' first table of a DataSet and raises InitializeRow once for each row that it shows, painting
' the row in the BackColor that the handler sets. The layout settings are plain properties.
Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGrid
        Inherits DataGridView

        Public Event InitializeRow As EventHandler(Of InitializeRowEventArgs)

        Public ReadOnly Property DisplayLayout As New GridLayout

        Public Sub New()
            AllowUserToAddRows = False
        End Sub

        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(value As Object)
                MyBase.DataSource = value
                If TypeOf value Is DataSet Then MyBase.DataMember = DirectCast(value, DataSet).Tables(0).TableName
            End Set
        End Property

        Protected Overrides Sub OnDataBindingComplete(e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            For Each gridRow As DataGridViewRow In Rows
                Dim row As New GridRow(gridRow)
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs With {.Row = row})
                ' The colour is copied once here, so a handler's later change to row.Appearance is
                ' not shown, unlike UltraGrid, which draws a row's appearance as it changes.
                gridRow.DefaultCellStyle.BackColor = row.Appearance.BackColor
            Next
        End Sub
    End Class

    Public Class InitializeRowEventArgs
        Inherits EventArgs

        Public Property Row As GridRow
    End Class

    Public Class GridRow
        Public ReadOnly Property Appearance As New Appearance
        Public ReadOnly Property Cells As GridCells

        Public Sub New(row As DataGridViewRow)
            Cells = New GridCells(row)
        End Sub
    End Class

    Public Class GridCells
        Private ReadOnly row As DataGridViewRow

        Public Sub New(row As DataGridViewRow)
            Me.row = row
        End Sub

        Public Function Exists(key As String) As Boolean
            Return row.DataGridView.Columns.Contains(key)
        End Function

        Default Public ReadOnly Property Item(key As String) As DataGridViewCell
            Get
                Return row.Cells(key)
            End Get
        End Property
    End Class

    Public Class GridLayout
        Public Property Appearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public ReadOnly Property GroupByBox As New GroupByBoxSettings
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public ReadOnly Property Override As New OverrideSettings
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand
    End Class

    Public Class GroupByBoxSettings
        Public Property Appearance As Appearance
        Public Property BandLabelAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property PromptAppearance As Appearance
    End Class

    Public Class OverrideSettings
        Public Property ActiveCellAppearance As Appearance
        Public Property ActiveRowAppearance As Appearance
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CardAreaAppearance As Appearance
        Public Property CellAppearance As Appearance
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property GroupByRowAppearance As Appearance
        Public Property HeaderAppearance As Appearance
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle
        Public Property RowAppearance As Appearance
        Public Property RowSelectors As DefaultableBoolean
        Public Property TemplateAddRowAppearance As Appearance
    End Class

    Public Enum CellClickAction
        EditAndSelectText
    End Enum

    Public Enum HeaderClickAction
        SortMulti
    End Enum

    Public Enum ScrollBounds
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        Immediate
    End Enum

    Public Enum ViewStyleBand
        OutlookGroupBy
    End Enum
End Namespace
