' Provides a read-only column whose cells draw an optional icon and text themselves. Each cell's
' Tag is read as a triple: element 0 indexes the column's Kolumna_CellsProperty list to pick the
' icon and a two-character placement code, element 1 equal to 1 enables the icon, and element 2
' equal to 1 enables the text. Paint first lets the base cell draw background and borders with an
' empty text, then draws the icon and text over it. Cells with no Tag show only the background.
Imports JK_Hydra

Namespace JK_DGV_Header_Class
Public Class JK_DataGridViewColumn_TextBox_with_ICO : Inherits DataGridViewColumn
    Public Enum IconAlignEnum
        Left
        Right
    End Enum

    Property IconList As New List(Of JK_Grid_Typ_Kolumny_IconList1)
    Public IconIndex As Int32 = 0
    Public ShownText As Boolean = True
    Public ShownIcon As Boolean = True
    Public IconAlign As IconAlignEnum = IconAlignEnum.Left

    Property Kolumna_CellsProperty As New List(Of JK_DataGridViewColumn_TextBox_with_ICO_Kolumna_CellProperty)

    Public Sub New()
        MyBase.New()
        ' Makes every new cell in this column the icon cell type, so the custom Paint below is
        ' used.
        Me.CellTemplate = New JK_DataGridViewCell_TextBox_with_ICO()
        Me.ReadOnly = True
    End Sub

End Class
End Namespace
'///////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
Namespace JK_DGV_Header_Class
Public Class JK_DataGridViewCell_TextBox_with_ICO : Inherits DataGridViewTextBoxCell


    Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal cellBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal cellState As System.Windows.Forms.DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)
        'wyczyść komórkę.
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, "", errorText, cellStyle, advancedBorderStyle, paintParts)

        ' Assumes the owning column is the icon column type; its per-cell property list and
        ' inherited style are read below.
        Dim col As JK_DataGridViewColumn_TextBox_with_ICO = Me.OwningColumn
        ' Stays 0 unless an icon is actually drawn; it then holds the icon width, used to keep
        ' text away from the icon.
        Dim x_Offset As Int32 = 0
        Dim iconAlign As JK_DataGridViewColumn_TextBox_with_ICO.IconAlignEnum = JK_DataGridViewColumn_TextBox_with_ICO.IconAlignEnum.Left
        Dim _Ikona_Icon As Icon = Nothing

        If Not IsNothing(Me.Tag) Then
            'zdefiniuj ustawienia ikony..
            Dim _Ikona_ShowText As Boolean = True
            Dim _Ikona_ShowIcon As Boolean = True

            ' Tag(0) must be a valid index into the column's property list.
            With col.Kolumna_CellsProperty.Item(Me.Tag(0))
                ' "10" moves the icon to the right edge, "01" hides the icon and "11" hides the
                ' text. "00" and any other code keep the left icon with the text.
                Select Case .Ikona_Polozenie
                    Case "00" : '.. normal
                    Case "10" : iconAlign = JK_DataGridViewColumn_TextBox_with_ICO.IconAlignEnum.Right
                    Case "01" : _Ikona_ShowIcon = False
                    Case "11" : _Ikona_ShowText = False
                End Select

                _Ikona_Icon = .Ikona_Icon
            End With

            'rysuj ikony..
            If _Ikona_ShowIcon And Me.Tag(1) = 1 Then
                ' Left icons sit 2 px inside the left edge. Right icons sit at
                ' X+Width-iconWidth-2; for a cell at X=100, 80 wide, with a 16 px icon, that is
                ' 162.
                If iconAlign = JK_DataGridViewColumn_TextBox_with_ICO.IconAlignEnum.Left Then
                    graphics.DrawIcon(_Ikona_Icon, cellBounds.X + 2, cellBounds.Y)
                Else
                    graphics.DrawIcon(_Ikona_Icon, (cellBounds.X + cellBounds.Width) - (_Ikona_Icon.Width) - 2, cellBounds.Y)
                End If

                x_Offset = _Ikona_Icon.Width
            End If

            'rysuj tekst..
            If _Ikona_ShowText And Me.Tag(2) = 1 Then
                ' Font and colors come from the column's inherited style, not from the cellStyle
                ' passed to Paint.
                Dim cellStyleFont As Drawing.Font = col.InheritedStyle.Font

                ' A null value draws no text, leaving only the icon.
                If Not IsNothing(value) Then
                    Dim cellStyleText As Color = col.InheritedStyle.ForeColor

                    ' Selected cells switch to the selection fore color so the text stays readable
                    ' on the selection background.
                    If (cellState And Windows.Forms.DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected Then
                        cellStyleText = col.InheritedStyle.SelectionForeColor
                    End If

                    Using textBrush As New SolidBrush(cellStyleText)
                    If iconAlign = JK_DataGridViewColumn_TextBox_with_ICO.IconAlignEnum.Left Then
                        ' Text starts after the icon plus 2 px; with X=100 and a 16 px icon it
                        ' starts at 118, or at 102 when no icon is drawn.
                        graphics.DrawString(CStr(value), cellStyleFont, textBrush, cellBounds.X + x_Offset + 2, cellBounds.Y + 0)
                    Else
                        ' For right-aligned icons the text is laid out in a rectangle from the
                        ' cell's left edge, narrowed by the icon width plus 2 px. For an 80 px
                        ' cell and a 16 px icon the width is 62, so wrapped or clipped text stops
                        ' before the icon.
                        Dim re As New RectangleF

                        With re
                            .X = cellBounds.X
                            .Y = cellBounds.Y
                            .Height = cellBounds.Height
                            .Width = (cellBounds.Width - x_Offset - 2)
                        End With

                        graphics.DrawString(CStr(value), cellStyleFont, textBrush, re)
                    End If
                    End Using
                End If
            End If

        End If

    End Sub


End Class
End Namespace
