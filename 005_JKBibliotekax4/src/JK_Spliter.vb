''' <summary>
''' Gives a SplitContainer a 10-pixel splitter with a painted grip and keeps its splitter position
''' in stored settings under "Ustawienia okien", keyed by the container's Name, so containers that
''' share a Name share one value. JK_Spliter_Ustawienia_Początkowe is the only public entry. It
''' picks the Paint handler for the container's orientation, hooks the common SplitterMoved handler
''' and restores the stored distance, passing the current distance as the default. After that, a
''' move made while the container has focus is written back, and any other move is reset to the
''' stored value.
''' </summary>
Public Module JK_Spliter
    ''' <summary>
    ''' This flag is shared by the whole module, not kept per container. It is True only until the
    ''' first call to JK_Spliter_Ustawienia_Początkowe returns. In later calls the restore therefore
    ''' runs with the SplitterMoved handler already active, and because the container is unfocused,
    ''' that handler reads the same stored value back.
    ''' </summary>
    Dim _load As Boolean = True

    Public Sub JK_Spliter_Ustawienia_Początkowe(ByVal _SplitContainer As SplitContainer)

        ' The grip painters draw between SplitterDistance + 3 and + 7, with the main line at + 5,
        ' so the whole grip fits inside this 10-pixel band.
        _SplitContainer.SplitterWidth = 10

        If _SplitContainer.Orientation = Orientation.Vertical Then

            AddHandler _SplitContainer.Paint, AddressOf JK_Spliter_SplitContainer_Vertical
            AddHandler _SplitContainer.SplitterMoved, AddressOf JK_Spliter_SplitContainer_SplitterMoved

            ' The handlers are attached before this assignment, so the move it causes reaches
            ' JK_Spliter_SplitContainer_SplitterMoved. CInt throws if the stored text is not
            ' numeric.
            _SplitContainer.SplitterDistance = CInt(JK_Rejestry.Rejestr_OdczytajPath_DopiszJakNieMa("Ustawienia okien", _SplitContainer.Name, _SplitContainer.SplitterDistance.ToString))
        Else

            AddHandler _SplitContainer.Paint, AddressOf JK_Spliter_SplitContainer_Horizontal
            AddHandler _SplitContainer.SplitterMoved, AddressOf JK_Spliter_SplitContainer_SplitterMoved

            _SplitContainer.SplitterDistance = CInt(JK_Rejestry.Rejestr_OdczytajPath_DopiszJakNieMa("Ustawienia okien", _SplitContainer.Name, _SplitContainer.SplitterDistance.ToString))
        End If

        _load = False
    End Sub

    Private Sub JK_Spliter_SplitContainer_SplitterMoved(ByVal sender As System.Windows.Forms.SplitContainer, ByVal e As System.Windows.Forms.SplitterEventArgs)

        ' This keeps the restore during the first setup from being written back.
        If _load = True Then Exit Sub

        ' Only a move made while the container itself has focus, as in a user drag, is saved; other
        ' moves, such as from resizing, are undone by reloading the stored distance.
        If sender.Focused = True Then
            JK_Rejestry.Rejestr_ZapiszPath("Ustawienia okien", sender.Name, sender.SplitterDistance.ToString, False)
        Else
            sender.SplitterDistance = CInt(JK_Rejestry.Rejestr_OdczytajPath_DopiszJakNieMa("Ustawienia okien", sender.Name, sender.SplitterDistance.ToString))
        End If

    End Sub

    ''' <summary>
    ''' Paints the grip for a horizontal splitter: a line across the full width at SplitterDistance
    ''' + 5, broken in the middle by a five-row triangle, a diamond and an opposite-pointing
    ''' triangle. With Width 200 the centre is 100, so the triangles span x 86–95 and 105–114, the
    ''' diamond spans 97–103, and the line runs 0–85 and 115–200.
    ''' </summary>
    Private Sub JK_Spliter_SplitContainer_Horizontal(ByVal s As SplitContainer, ByVal e As PaintEventArgs)
        Dim Kolor As Pen

        ' A disabled container gets a gray grip. Both pens are shared system pens, so they are not
        ' disposed here.
        If s.Enabled = True Then
            Kolor = Pens.Black
        Else
            Kolor = Pens.Gray
        End If


        e.Graphics.DrawLine(Kolor, s.Width \ 2 - 10, s.SplitterDistance + 3, s.Width \ 2 - 9, s.SplitterDistance + 3)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 - 11, s.SplitterDistance + 4, s.Width \ 2 - 8, s.SplitterDistance + 4)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 - 12, s.SplitterDistance + 5, s.Width \ 2 - 7, s.SplitterDistance + 5)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 - 13, s.SplitterDistance + 6, s.Width \ 2 - 6, s.SplitterDistance + 6)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 - 14, s.SplitterDistance + 7, s.Width \ 2 - 5, s.SplitterDistance + 7)

        e.Graphics.DrawLine(Kolor, 0, s.SplitterDistance + 5, s.Width \ 2 - 15, s.SplitterDistance + 5)

        e.Graphics.DrawLine(Kolor, s.Width \ 2 - 1, s.SplitterDistance + 3, s.Width \ 2 + 1, s.SplitterDistance + 3)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 - 2, s.SplitterDistance + 4, s.Width \ 2 + 2, s.SplitterDistance + 4)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 - 3, s.SplitterDistance + 5, s.Width \ 2 + 3, s.SplitterDistance + 5)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 - 2, s.SplitterDistance + 6, s.Width \ 2 + 2, s.SplitterDistance + 6)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 - 1, s.SplitterDistance + 7, s.Width \ 2 + 1, s.SplitterDistance + 7)

        e.Graphics.DrawLine(Kolor, s.Width \ 2 + 15, s.SplitterDistance + 5, s.Width, s.SplitterDistance + 5)

        e.Graphics.DrawLine(Kolor, s.Width \ 2 + 5, s.SplitterDistance + 3, s.Width \ 2 + 14, s.SplitterDistance + 3)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 + 6, s.SplitterDistance + 4, s.Width \ 2 + 13, s.SplitterDistance + 4)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 + 7, s.SplitterDistance + 5, s.Width \ 2 + 12, s.SplitterDistance + 5)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 + 8, s.SplitterDistance + 6, s.Width \ 2 + 11, s.SplitterDistance + 6)
        e.Graphics.DrawLine(Kolor, s.Width \ 2 + 9, s.SplitterDistance + 7, s.Width \ 2 + 10, s.SplitterDistance + 7)
    End Sub

    ''' <summary>
    ''' Paints the same grip turned for a vertical splitter: columns SplitterDistance + 3 to + 7
    ''' carry the pieces, and the main line at + 5 runs the full height. With Height 100 the top
    ''' triangle spans y 36–45, the diamond 47–53, the bottom triangle 55–64, and the line runs 0–35
    ''' and 65–100.
    ''' </summary>
    Private Sub JK_Spliter_SplitContainer_Vertical(ByVal s As SplitContainer, ByVal e As PaintEventArgs)
        Dim Kolor As Pen

        If s.Enabled = True Then
            Kolor = Pens.Black
        Else
            Kolor = Pens.Gray
        End If


        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 3, s.Height \ 2 - 14, s.SplitterDistance + 3, s.Height \ 2 - 5)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 4, s.Height \ 2 - 13, s.SplitterDistance + 4, s.Height \ 2 - 6)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 5, s.Height \ 2 - 12, s.SplitterDistance + 5, s.Height \ 2 - 7)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 6, s.Height \ 2 - 11, s.SplitterDistance + 6, s.Height \ 2 - 8)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 7, s.Height \ 2 - 10, s.SplitterDistance + 7, s.Height \ 2 - 9)

        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 5, 0, s.SplitterDistance + 5, s.Height \ 2 - 15)


        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 3, s.Height \ 2 - 1, s.SplitterDistance + 3, s.Height \ 2 + 1)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 4, s.Height \ 2 - 2, s.SplitterDistance + 4, s.Height \ 2 + 2)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 5, s.Height \ 2 - 3, s.SplitterDistance + 5, s.Height \ 2 + 3)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 6, s.Height \ 2 - 2, s.SplitterDistance + 6, s.Height \ 2 + 2)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 7, s.Height \ 2 - 1, s.SplitterDistance + 7, s.Height \ 2 + 1)

        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 5, s.Height \ 2 + 15, s.SplitterDistance + 5, s.Height)


        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 3, s.Height \ 2 + 10, s.SplitterDistance + 3, s.Height \ 2 + 9)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 4, s.Height \ 2 + 11, s.SplitterDistance + 4, s.Height \ 2 + 8)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 5, s.Height \ 2 + 12, s.SplitterDistance + 5, s.Height \ 2 + 7)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 6, s.Height \ 2 + 13, s.SplitterDistance + 6, s.Height \ 2 + 6)
        e.Graphics.DrawLine(Kolor, s.SplitterDistance + 7, s.Height \ 2 + 14, s.SplitterDistance + 7, s.Height \ 2 + 5)


    End Sub
End Module
