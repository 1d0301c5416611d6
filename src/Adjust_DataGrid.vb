Option Strict Off
Option Explicit On
''' <summary>
''' Lays out the label list grids: maps the grid's first table style onto the bound table and
''' shares the grid's width among its columns, the Description column widest.
''' </summary>
Public Class Adjust_DataGrid

    ''' <summary>
    ''' lMaxRecord is the index of the last record (-1 for none). iAllowance is the room of the
    ''' vertical scroll bar in twips (15 a pixel); it is kept free only when the rows do not all fit.
    ''' </summary>
    Public Shared Sub ColWidthNegotiate(ByVal grid As DataGrid, ByVal lMaxRecord As Long, ByVal iAllowance As Integer)

        Dim objTable As DataTable = CType(grid.DataSource, DataTable)
        Dim objStyle As DataGridTableStyle = grid.TableStyles(0)
        Dim iCol As Integer
        Dim lWidth As Long

        ' Each table column gets a column style of the same name, in table order.
        For iCol = 0 To objTable.Columns.Count - 1
            If iCol >= objStyle.GridColumnStyles.Count Then objStyle.GridColumnStyles.Add(New DataGridTextBoxColumn)
            objStyle.GridColumnStyles(iCol).MappingName = objTable.Columns(iCol).ColumnName
            objStyle.GridColumnStyles(iCol).HeaderText = objTable.Columns(iCol).ColumnName
        Next iCol
        ' A style newly mapped is added again so that the grid takes it up in place of the style
        ' it shows now.
        If objStyle.MappingName <> objTable.TableName Then
            grid.TableStyles.Remove(objStyle)
            objStyle.MappingName = objTable.TableName
            grid.TableStyles.Add(objStyle)
        End If

        ' Room left for the columns: the grid less its row headers and border, and less the
        ' scroll bar when the records (and the blank row after them) need more than one page.
        lWidth = grid.ClientSize.Width - grid.RowHeaderWidth - 4
        If (lMaxRecord + 3) * grid.PreferredRowHeight > grid.ClientSize.Height Then lWidth = lWidth - iAllowance \ 15

        ' Description takes half the room, the other columns share the rest equally.
        For iCol = 0 To objTable.Columns.Count - 1
            If objTable.Columns(iCol).ColumnName = "Description" Then
                objStyle.GridColumnStyles(iCol).Width = lWidth - (lWidth \ 2 \ (objTable.Columns.Count - 1)) * (objTable.Columns.Count - 1)
            Else
                objStyle.GridColumnStyles(iCol).Width = lWidth \ 2 \ (objTable.Columns.Count - 1)
            End If
        Next iCol

    End Sub

End Class
