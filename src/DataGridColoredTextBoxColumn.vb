''' <summary>
''' A board column. OrderArray gives an uncalled ball as " n " and a called one as the bare
''' number, so a cell whose value has no leading space is painted yellow with red text; other
''' cells keep the table style's colours.
''' </summary>
Public Class DataGridColoredTextBoxColumn
    Inherits DataGridTextBoxColumn

    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        Dim Value As String = GetColumnValueAtRow(source, rowNum).ToString()
        If Value <> "" And Not Value.StartsWith(" ") Then
            backBrush = Brushes.Yellow
            foreBrush = Brushes.Red
        End If
        MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
    End Sub
End Class
