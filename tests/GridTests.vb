''' <summary>
''' Checks the grid helpers against a fresh two-column stub grid from NewGrid. get_Grid_index must
''' find the second header at index 1 even though its text "QTY " has a trailing space, and must
''' give 0 for a header that is absent. Grid_init must leave every column read-only with a silver
''' back color.
''' </summary>
Public Class GridTests
    Private Shared Function NewGrid() As C1.Win.C1FlexGrid.C1FlexGrid
        NewGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        NewGrid.Columns.Add("lot", "LOT")
        NewGrid.Columns.Add("qty", "QTY ")
    End Function

    <Fact>
    Public Sub get_Grid_index_finds_a_header_or_gives_0()
        Assert.Equal(1, get_Grid_index("QTY", NewGrid()))
        Assert.Equal(0, get_Grid_index("NONE", NewGrid()))
    End Sub

    <Fact>
    Public Sub Grid_init_makes_every_column_read_only_and_silver()
        Dim g As C1.Win.C1FlexGrid.C1FlexGrid = NewGrid()
        Grid_init(g)
        For Each c As DataGridViewColumn In g.Columns
            Assert.True(c.ReadOnly)
            Assert.Equal(System.Drawing.Color.Silver, c.DefaultCellStyle.BackColor)
        Next
    End Sub
End Class
