Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

''' <summary>
''' Draws extra buttons onto a form's title bar through the window device context and hit-tests
''' title-bar mouse messages against the rectangle stored by the last draw.
''' </summary>
Public Module Module_JK_TitleBarButton

    Public Structure JK_Title_Button
        Public _Wolajacy As Form
        Public TitleBarButtonRectangle As Rectangle
        Public Enabled As Boolean
        Public _Ikona As Image
        ''' <summary>
        ''' Slot number counted from 1 at the right; each higher slot sits 23 px (button 21 + gap 2)
        ''' further left.
        ''' </summary>
        Public _Button_Nr As Integer
        Public _Tekst As String
        Public _Wolajacy_Wykonaj As Object
    End Structure

    Private Declare Function GetWindowDC Lib "user32.dll" (ByVal hWnd As IntPtr) As IntPtr
    Private Declare Function ReleaseDC Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer

    ''' <summary>
    ''' Non-client message ids, for a caller's WndProc to compare against m.Msg.
    ''' </summary>
    Public Const WM_NCPAINT = &H85
    Public Const WM_NCMOUSEMOVE As Integer = &HA0
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const WM_NCLBUTTONUP As Integer = &HA2
    Public Const WM_NCLBUTTONDBLCLK As Integer = &HA3
    Public Const WM_NCACTIVATE As Integer = &H86
    Public Const WM_NCMOUSELEAVE As Integer = &H2A2

    Public Function JK_TitleBarButton_GetNonClientPoint(ByVal lParam As Integer, _Wolajacy As Form) As Point
        ' The low word of lParam, masked with &H7FFF, gives x and the value shifted right by 16
        ' gives y, both in screen coordinates; subtracting the form's Location makes them relative
        ' to the window's top-left corner, the same origin used for drawing.
        Dim p As New Point(lParam And &H7FFF, lParam >> 16)
        Return p - _Wolajacy.Location
    End Function

    Public Sub JK_TitleBarButton_DrawButton(ByRef _JK_Title_Button As JK_Title_Button)

        _JK_Title_Button.TitleBarButtonRectangle.Y = 6
        _JK_Title_Button.TitleBarButtonRectangle.Width = 21
        _JK_Title_Button.TitleBarButtonRectangle.Height = 21
        If _JK_Title_Button._Wolajacy.ControlBox Then
            ' Example: Width 800, slot 1 with min/max boxes shown gives X = 800 - (0 + 10 + 86) =
            ' 704; slot 2 gives 681; with both boxes hidden, 46 px is taken back, so slot 1 moves
            ' to 750.
            _JK_Title_Button.TitleBarButtonRectangle.X = _JK_Title_Button._Wolajacy.Width - ((_JK_Title_Button._Button_Nr - 1) * (21 + 2) + 10 + (3 * 21 + 13 + 10) - IIf(_JK_Title_Button._Wolajacy.MaximizeBox = False And _JK_Title_Button._Wolajacy.MinimizeBox = False, (2 * (21 + 2)), 0))
        Else
            ' Without a control box, 69 px is taken back, so slot 1 on an 800 px form lands at X =
            ' 773.
            _JK_Title_Button.TitleBarButtonRectangle.X = _JK_Title_Button._Wolajacy.Width - ((_JK_Title_Button._Button_Nr - 1) * (21 + 2) + 10 + (3 * 21 + 13 + 10) - (3 * (21 + 2)))
        End If

        ' The window DC covers the whole window, including the title bar; the Graphics is disposed
        ' before ReleaseDC returns the DC.
        Dim _hdc As IntPtr = GetWindowDC(_JK_Title_Button._Wolajacy.Handle)
        Dim _graph As Graphics = Graphics.FromHdc(_hdc)

        Dim _ourStringFormat As New StringFormat
        _ourStringFormat.LineAlignment = StringAlignment.Center
        _ourStringFormat.Alignment = StringAlignment.Center
        _ourStringFormat.FormatFlags = StringFormatFlags.NoWrap
        _ourStringFormat.Trimming = StringTrimming.EllipsisCharacter

        If (Application.RenderWithVisualStyles) Then
            Dim _vsr As Windows.Forms.VisualStyles.VisualStyleRenderer = New VisualStyles.VisualStyleRenderer(VisualStyles.VisualStyleElement.Button.PushButton.Normal)
            _vsr.DrawBackground(_graph, _JK_Title_Button.TitleBarButtonRectangle)
        End If

        _graph.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

        ' The background is stretched to 21x21, the icon is inset 2 px on each side (17x17), and
        ' the caption is centered on top in a single line with an ellipsis.
        Using _tlo As Image = My.Resources.TitleButton_Niebieski_Pusty_24x24
            _graph.DrawImage(_tlo, _JK_Title_Button.TitleBarButtonRectangle.Left, _JK_Title_Button.TitleBarButtonRectangle.Top, _JK_Title_Button.TitleBarButtonRectangle.Width, _JK_Title_Button.TitleBarButtonRectangle.Height)
        End Using
        _graph.DrawImage(_JK_Title_Button._Ikona, _JK_Title_Button.TitleBarButtonRectangle.Left + 2, _JK_Title_Button.TitleBarButtonRectangle.Top + 2, _JK_Title_Button.TitleBarButtonRectangle.Width - 4, _JK_Title_Button.TitleBarButtonRectangle.Height - 4)

        _graph.DrawString(_JK_Title_Button._Tekst, _JK_Title_Button._Wolajacy.Font, Brushes.Black, _JK_Title_Button.TitleBarButtonRectangle, _ourStringFormat)

        _graph.Dispose()
        ReleaseDC(_JK_Title_Button._Wolajacy.Handle, _hdc)
        _ourStringFormat.Dispose()

    End Sub

    ''' <summary>
    ''' Uses the rectangle written back by the ByRef draw call, so JK_TitleBarButton_DrawButton must
    ''' run first; until then the rectangle is empty and Contains returns False.
    ''' </summary>
    Public Function JK_TitleBarButton_Button_Click(ByRef _JK_Title_Button As JK_Title_Button, ByRef m As Message) As Boolean
        Return _JK_Title_Button.TitleBarButtonRectangle.Contains(JK_TitleBarButton_GetNonClientPoint(m.LParam, _JK_Title_Button._Wolajacy))
    End Function

End Module
