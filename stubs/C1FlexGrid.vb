' Stand-in for ComponentOne's C1FlexGrid grid control: a WinForms DataGridView with only the members Module1 calls.
Namespace C1.Win.C1FlexGrid
    Public Class C1FlexGrid
        Inherits DataGridView
        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return New ColumnCollection(Me)
            End Get
        End Property
        ' Row 0 is the header row; rows 1 and up are the data rows.
        Public Function GetData(ByVal row As Integer, ByVal col As Integer) As Object
            If row = 0 Then Return Columns(col).HeaderText
            Return Rows(row - 1).Cells(col).Value
        End Function
    End Class
    Public Class ColumnCollection
        Private grid As C1FlexGrid
        Public Sub New(ByVal g As C1FlexGrid)
            grid = g
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return grid.Columns.Count
            End Get
        End Property
        ''' <summary>
        ''' Index 0 is the first added column here, unlike C1FlexGrid, where by default column 0 is
        ''' a fixed column that Cols and Count include.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal i As Integer) As Column
            Get
                Return New Column(grid.Columns(i))
            End Get
        End Property
    End Class
    Public Class Column
        Private col As DataGridViewColumn
        Public Sub New(ByVal c As DataGridViewColumn)
            col = c
        End Sub
        Public Property AllowEditing As Boolean
            Get
                Return Not col.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                col.ReadOnly = Not value
            End Set
        End Property
        Public ReadOnly Property StyleNew As DataGridViewCellStyle
            Get
                Return col.DefaultCellStyle
            End Get
        End Property
    End Class
End Namespace
