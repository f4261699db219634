' Stand-in for the maker's grid helpers (GARMEREX.Infrastructure.FlexGrid.Functions): sizing one
' column to fill the grid, selecting or clearing every row.
Imports C1.Win.C1FlexGrid

Namespace GARMEREX.Infrastructure.FlexGrid

    Public Module Functions

        ' Gives column nCol the client width the other visible columns leave (less room for a
        ' vertical scroll bar when the grid may show one; ExtendLastCol fills that room otherwise).
        Public Sub SizeOneColumn(ByVal grid As C1FlexGrid, ByVal nCol As Integer)
            Dim nWidth As Integer = grid.ClientSize.Width
            If (grid.ScrollBars And ScrollBars.Vertical) = ScrollBars.Vertical Then nWidth -= SystemInformation.VerticalScrollBarWidth
            For nIndex As Integer = 0 To grid.Cols.Count - 1
                If nIndex <> nCol AndAlso grid.Cols(nIndex).Visible Then nWidth -= grid.Cols(nIndex).Width
            Next
            grid.Cols(nCol).Width = Math.Max(nWidth, 20)
        End Sub

        ' Sets Selected on every row below the fixed ones.
        Public Sub SelectAll(ByVal grid As C1FlexGrid, ByVal bSelect As Boolean)
            For nRow As Integer = grid.Rows.Fixed To grid.Rows.Count - 1
                grid.Rows(nRow).Selected = bSelect
            Next
        End Sub

    End Module

End Namespace
