''' <summary>
''' Builds a tab control from radio buttons in a flow panel, each paired with a content panel that
''' is shown only while its button is checked. At Load the designer-placed RadioButton and Panel
''' become page 0. JK_TabControl_Page_Add clones their look to create further pages and returns the
''' new index. RadioButton_Click is the central layout step: it walks every page, sizes and shows
''' the checked page's panel below the button strip, and hides the rest. Page_Select and
''' Page_Visibled call it directly after changing Checked.
''' </summary>
Public Class JK_TabControl

    ''' <summary>
    ''' Pairs a tab button with its content panel. List items are structure copies, but they hold
    ''' control references, so changing a control through an item affects the real control.
    ''' </summary>
    Public Structure _TabControl
        Dim RadioButton As RadioButton
        Dim Panel As Panel
    End Structure

    ''' <summary>
    ''' Used for the outer frame, the page borders and the overlap between the button strip and the
    ''' shown panel.
    ''' </summary>
    Private JK_TabControl_Border_Width As Int32 = 1
    Public JK_TabControl_Border_Color As Color = Nothing
    Public JK_TabControl_Page_Border_Color As Color = Color.Blue

    ''' <summary>
    ''' Position in this list is the page index used by every public method.
    ''' </summary>
    Public JK_TabControl_TabPages As New List(Of _TabControl)

    Private Sub JK_TabControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Detaches the shared mouse enter and leave handlers from the designer button before it
        ' becomes page 0.
        RemoveHandler RadioButton.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        RemoveHandler RadioButton.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave

        ' The designer pair always takes index 0, so added pages start at index 1.
        JK_TabControl_TabPages.Add(New _TabControl With {.RadioButton = RadioButton, .Panel = Panel})
    End Sub

    ''' <summary>
    ''' Showing a page only makes its button visible. Hiding a checked page first checks the first
    ''' other visible, unchecked page, then hides the page and re-runs the layout. If no such page
    ''' exists, nothing is hidden.
    ''' </summary>
    Public Sub JK_TabControl_Page_Visibled(_TabIndex As Int32, _Visibled As Boolean)

        If _Visibled Then : JK_TabControl_TabPages.Item(_TabIndex).RadioButton.Visible = True
        Else
            If JK_TabControl_TabPages.Item(_TabIndex).RadioButton.Checked Then
                For Each tc In JK_TabControl_TabPages
                    If tc.RadioButton.Visible And Not tc.RadioButton.Checked Then
                        tc.RadioButton.Checked = True
                        JK_TabControl_TabPages.Item(_TabIndex).RadioButton.Visible = False
                        RadioButton_Click(tc.RadioButton, EventArgs.Empty)
                        Exit Sub
                    End If
                Next
            Else
                JK_TabControl_TabPages.Item(_TabIndex).RadioButton.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Setting Checked in code does not raise Click, so the layout step is called directly to swap
    ''' the visible panel.
    ''' </summary>
    Public Sub JK_TabControl_Page_Select(_TabIndex As Int32)
        JK_TabControl_TabPages.Item(_TabIndex).RadioButton.Checked = True
        RadioButton_Click(JK_TabControl_TabPages.Item(_TabIndex).RadioButton, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Each new button and panel copy their style and geometry from the designer pair. Example:
    ''' after Load with one page, the first call makes Count 2, names the controls with suffix 2 and
    ''' returns 1.
    ''' </summary>
    Public Function JK_TabControl_Page_Add(_Tekst As String) As Int32
        'dodaj przycisk..
        Dim RadioButton As New RadioButton
        RadioButton.FlatStyle = Me.RadioButton.FlatStyle
        RadioButton.Appearance = Me.RadioButton.Appearance
        RadioButton.FlatAppearance.BorderColor = Me.RadioButton.FlatAppearance.BorderColor
        RadioButton.FlatAppearance.BorderSize = Me.RadioButton.FlatAppearance.BorderSize
        RadioButton.BackgroundImage = Me.RadioButton.BackgroundImage
        RadioButton.BackgroundImageLayout = Me.RadioButton.BackgroundImageLayout
        RadioButton.Margin = Me.RadioButton.Margin
        RadioButton.AutoSize = Me.RadioButton.AutoSize
        RadioButton.Visible = True
        RadioButton.Enabled = True
        RadioButton.Text = _Tekst
        AddHandler RadioButton.Paint, AddressOf RadioButton_Paint
        AddHandler RadioButton.Click, AddressOf RadioButton_Click


        'dodaj panel..
        Dim Panel = New System.Windows.Forms.Panel
        Panel.Top = Me.Panel.Top
        Panel.Left = Me.Panel.Left
        Panel.Width = Me.Panel.Width
        Panel.Height = Me.Panel.Height
        Panel.BackColor = Me.Panel.BackColor
        ' Stays hidden until RadioButton_Click finds its button checked.
        Panel.Visible = False
        AddHandler Panel.Paint, AddressOf Panel_Paint

        JK_TabControl_TabPages.Add(New _TabControl With {.RadioButton = RadioButton, .Panel = Panel})

        ' The name suffix is the count after adding, which is one more than the returned index.
        RadioButton.Name = "_RadioButton_" & CStr(JK_TabControl_TabPages.Count)
        Panel.Name = "_Panel_" & CStr(JK_TabControl_TabPages.Count)

        ' Buttons go into the flow panel so they line up as a strip; panels go directly on the
        ' control below it.
        FlowLayoutPanel.Controls.Add(RadioButton)
        Me.Controls.Add(Panel)

        Me.Refresh()

        'zwróc index..
        Return JK_TabControl_TabPages.Count - 1
    End Function


    Private Sub JK_TabControl_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

        If Not IsNothing(JK_TabControl_Border_Color) Then
            Dim _c As Color = JK_TabControl_Border_Color
            Dim _w As Int32 = JK_TabControl_Border_Width
            ControlPaint.DrawBorder(e.Graphics, New Rectangle(0, 0, Me.Width, Me.Height), _c, _w, ButtonBorderStyle.Solid, _c, _w, ButtonBorderStyle.Solid, _c, _w, ButtonBorderStyle.Solid, _c, _w, ButtonBorderStyle.Solid)
        End If

        With Me.FlowLayoutPanel
            ' Re-laid out on every paint: inset 6 px from the top and sides, with the height of
            ' the designer button.
            .Left = 6 : .Top = 6
            .Width = Me.Width - .Left - 6
            .Height = Me.RadioButton.Height
        End With

    End Sub
    ''' <summary>
    ''' The Handles clause covers the designer panel; panels made by JK_TabControl_Page_Add are
    ''' hooked through AddHandler.
    ''' </summary>
    Private Sub Panel_Paint(sender As Object, e As PaintEventArgs) Handles Panel.Paint
        If Not IsNothing(JK_TabControl_Page_Border_Color) Then
            Dim _c As Color = JK_TabControl_Page_Border_Color
            Dim _w As Int32 = JK_TabControl_Border_Width
            ControlPaint.DrawBorder(e.Graphics, DirectCast(sender, Control).ClientRectangle, _c, _w, ButtonBorderStyle.Solid, _c, _w, ButtonBorderStyle.Solid, _c, _w, ButtonBorderStyle.Solid, _c, _w, ButtonBorderStyle.Solid)
        End If
    End Sub
    Private Sub RadioButton_Click(sender As Object, e As EventArgs) Handles RadioButton.Click
        For Each ta As _TabControl In JK_TabControl_TabPages
            If ta.RadioButton.Checked Then
                ' The checked button gets one resource image and every other button another,
                ' marking the active tab.
                ta.RadioButton.BackgroundImage = My.Resources.Pomaranczowy
                ta.Panel.Visible = True
                ' The panel top overlaps the strip by twice the border width: with the strip at
                ' top 6, 25 px high and width 1, the top is 29. With a control 200 px high, the
                ' height is 200-6-25-6=163.
                ta.Panel.Top = FlowLayoutPanel.Top + FlowLayoutPanel.Height - JK_TabControl_Border_Width - JK_TabControl_Border_Width
                ta.Panel.Left = FlowLayoutPanel.Left
                ta.Panel.Width = FlowLayoutPanel.Width
                ta.Panel.Height = (Me.Height - FlowLayoutPanel.Top - FlowLayoutPanel.Height) - 6
            Else
                ta.RadioButton.BackgroundImage = My.Resources.Grad_niebieski_Jasny2
                ta.Panel.Visible = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Draws the page border color around each tab button, whether it was hooked by the Handles
    ''' clause or by AddHandler.
    ''' </summary>
    Private Sub RadioButton_Paint(sender As Object, e As PaintEventArgs) Handles RadioButton.Paint
        If Not IsNothing(JK_TabControl_Page_Border_Color) Then
            Dim _c As Color = JK_TabControl_Page_Border_Color
            Dim _w As Int32 = JK_TabControl_Border_Width
            ControlPaint.DrawBorder(e.Graphics, DirectCast(sender, Control).ClientRectangle, _c, _w, ButtonBorderStyle.Solid, _c, _w, ButtonBorderStyle.Solid, _c, _w, ButtonBorderStyle.Solid, _c, _w, ButtonBorderStyle.Solid)
        End If
    End Sub

End Class
