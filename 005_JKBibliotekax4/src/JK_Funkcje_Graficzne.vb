' Gives forms a shared look by comparing bitmaps pixel by pixel, swapping button and radio-button
' background images on mouse enter and leave, and composing icons on a blank 16 or 32 pixel
' resource. JK_Dodaj_Handler_MouseEnter_Leave walks a control tree to attach JK_MouseEnter and
' JK_MouseLeave, which read the three module-level images at each event. Icons are built by
' filling a JK_Img_Struc with Dodaj_IMG, or an Img array, and passing it with a size to
' JK_Polacz_Wiele_Image.
Option Explicit On
Option Infer On

Public Module JK_Funkcje_Graficzne

    ''' <summary>
    ''' True when both are images of the same size with the same pixels (a grid cell holding a copy of a
    ''' resource image matches that resource); False when either is not an image.
    ''' </summary>
    Public Function Porownaj_Image(_Image1 As Object, _Image2 As Object) As Boolean
        Dim _B1 = TryCast(_Image1, Bitmap), _B2 = TryCast(_Image2, Bitmap)
        If _B1 Is Nothing OrElse _B2 Is Nothing OrElse _B1.Size <> _B2.Size Then Return False
        For x As Integer = 0 To _B1.Width - 1
            For y As Integer = 0 To _B1.Height - 1
                ' Pixels are compared one at a time with a return at the first mismatch, so equal
                ' images cost Width×Height GetPixel calls on each bitmap.
                If _B1.GetPixel(x, y) <> _B2.GetPixel(x, y) Then Return False
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Read by the hover handlers: Leave is the resting look, Enter the hovered look, and Checked
    ''' the resting look of a checked radio button.
    ''' </summary>
    Public JK_Funkcje_Graficzne_KolorLeave As Image = My.Resources.Grad_niebieski_Jasny2
    Public JK_Funkcje_Graficzne_KolorEnter As Image = My.Resources.Pomaranczowy
    Public JK_Funkcje_Graficzne_KolorChecked As Image = My.Resources.Czerwony

#Region "DodajHandlerMouseEnterLeave"

    Public Sub JK_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        ' The assignment is late-bound, so every sender gets the hover image regardless of its
        ' type.
        sender.BackgroundImage = JK_Funkcje_Graficzne_KolorEnter
    End Sub
    Public Sub JK_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        ' On leave, buttons return to the resting image, labels and other types keep their image,
        ' and radio buttons show the checked image while Checked is True.
        If TypeOf sender Is Button Then
            sender.BackgroundImage = JK_Funkcje_Graficzne_KolorLeave
        ElseIf TypeOf sender Is Label Then
            Exit Sub
        ElseIf TypeOf sender Is RadioButton Then
            Dim MyRadio As RadioButton = CType(sender, RadioButton)

            If MyRadio.Checked = True Then
                sender.BackgroundImage = JK_Funkcje_Graficzne_KolorChecked
            Else
                sender.BackgroundImage = JK_Funkcje_Graficzne_KolorLeave
            End If
        End If
    End Sub
    Public Sub JK_Dodaj_Handler_MouseEnter_Leave(ByVal _Control As Control)
        ' Only children are visited, not _Control itself, and the recursion at the end reaches
        ' nested containers; calling this twice on one tree attaches each handler twice.
        For Each item As Control In _Control.Controls
            If TypeOf item Is Button Or TypeOf item Is RadioButton Or TypeOf item Is Label Then


                If Not TypeOf item Is Label Then
                    If TypeOf item Is RadioButton Then
                        Dim MyRadio As RadioButton = CType(item, RadioButton)
                        ' Radio buttons get hover handling only when drawn as buttons; round radio
                        ' buttons are left alone.
                        If MyRadio.Appearance = Appearance.Button Then
                            AddHandler item.MouseEnter, AddressOf JK_MouseEnter
                            AddHandler item.MouseLeave, AddressOf JK_MouseLeave
                        End If
                    Else

                        Dim MyButton As Button = CType(item, Button)

                        MyButton.FlatStyle = FlatStyle.Flat
                        MyButton.FlatAppearance.BorderColor = Drawing.Color.FromArgb(192, 192, 255)
                        MyButton.FlatAppearance.BorderSize = 1
                        AddHandler item.MouseEnter, AddressOf JK_MouseEnter
                        AddHandler item.MouseLeave, AddressOf JK_MouseLeave

                    End If
                End If
            End If
            If item.Controls.Count > 0 Then JK_Dodaj_Handler_MouseEnter_Leave(item)
        Next
    End Sub
    Public Sub JK_Usun_Handler_MouseEnter_Leave(ByVal _Control As Control)
        ' Acts on the given control only, without visiting children, so each control that got
        ' handlers needs its own call; labels and normal-appearance radio buttons are skipped, as
        ' in the add method.
        If TypeOf _Control Is Button Or TypeOf _Control Is RadioButton Or TypeOf _Control Is Label Then

            If TypeOf _Control Is Label Then Exit Sub
            If TypeOf _Control Is RadioButton Then
                Dim MyRadio As RadioButton = CType(_Control, RadioButton)
                If MyRadio.Appearance = Appearance.Normal Then Exit Sub

                RemoveHandler _Control.MouseEnter, AddressOf JK_MouseEnter
                RemoveHandler _Control.MouseLeave, AddressOf JK_MouseLeave
            Else
                RemoveHandler _Control.MouseEnter, AddressOf JK_MouseEnter
                RemoveHandler _Control.MouseLeave, AddressOf JK_MouseLeave
            End If

        End If
    End Sub
#End Region


    Public Enum _TN_Image
        Puste = 0
        OK = 1
        Drukowanie = 2
        Dzwonek = 3
        Klodka = 4
        Klucze = 5
        Koperta = 6
        Kosz = 7
        Lupa = 8
        Piorun = 9
        Plus = 10
        Zapisz = 11
        Flaga_Zielona = 12
        Flaga_Czerwona = 13
        Stopy1 = 14
        Stopy2 = 15
        Pytanie = 16
        Informacja = 17
        Meta_Zielona = 18
        Meta_Czerwona = 19
        Uwaga = 20
    End Enum

#Region "BazaIkon"

    Public Enum _Ikona
        ''' <summary>
        ''' Values reuse _TN_Image numbers, so converting gives the matching member, e.g. ICO_Uwaga
        ''' becomes Uwaga (20); ICO_Brak equals Puste.
        ''' </summary>
        ICO_Informacja = _TN_Image.Informacja
        ICO_Uwaga = _TN_Image.Uwaga
        ICO_Pytanie = _TN_Image.Pytanie
        ICO_Brak = 0
    End Enum

    Public Enum _Button_Ikona
        ICO_OK = _TN_Image.OK
        ''' <summary>
        ''' 21 and 22 lie past the last _TN_Image value (20), so these two have no _TN_Image
        ''' counterpart.
        ''' </summary>
        ICO_Zamknij = 21
        ICO_Zapisz = _TN_Image.Zapisz
        ICO_Cofnij = 22
        ICO_Dodaj = _TN_Image.Plus
        ICO_Brak = 0
    End Enum

#End Region

    Public Enum _Tlo
        Bialy = 0
        Czerwony = 1
        Pomaranczowy = 2
        Zielony = 3
        Niebieski = 4
        Rozowy = 5
        Szary = 6
    End Enum

    Public Structure JK_Img_Struc
        Public Enum Size
            ''' <summary>
            ''' Each value is the side length in pixels and is passed through CInt when a bitmap is
            ''' created.
            ''' </summary>
            Wielkosc_Image_32x32 = 32
            Wielkosc_Image_16x16 = 16
        End Enum


        Public Structure Img
            Public Obraz As Image
            Public X As Integer
            Public Y As Integer
            Public Width As Integer
            Public Height As Integer

        End Structure

        Public TabOfIMG() As Img

        Public Sub Dodaj_IMG(ByVal Img As Img)
            Try
                If IsNothing(TabOfIMG) Then
                    ' The first call makes a one-element array; later calls ReDim to the current
                    ' length, adding one slot, e.g. length 2 becomes 3 and the new Img goes to
                    ' index 2.
                    ReDim Preserve TabOfIMG(0)

                Else
                    ReDim Preserve TabOfIMG(TabOfIMG.Length)
                End If
                TabOfIMG(TabOfIMG.Length - 1) = Img

            Catch ex As Exception
                oo()
            End Try
        End Sub
    End Structure

    Public Function JK_Polacz_Wiele_Image(ByVal _Tab_IMG As JK_Img_Struc, ByVal _Wielkosc As JK_Img_Struc.Size) As Image
        Dim _Obraz As Image
        _Obraz = New Bitmap(CInt(_Wielkosc), CInt(_Wielkosc))
        If _Wielkosc = JK_Img_Struc.Size.Wielkosc_Image_32x32 Then
            ' Any size other than 32 falls to the 16×16 blank resource, which becomes the drawing
            ' surface.
            _Obraz = My.Resources.Puste_32x32
        Else
            _Obraz = My.Resources.Puste_16x16
        End If

        Dim g As Graphics = Graphics.FromImage(_Obraz)
        ' Entries are painted in array order, so later ones cover earlier ones where they overlap;
        ' TabOfIMG must not be Nothing, since For Each over Nothing throws here.
        For Each Img As JK_Img_Struc.Img In _Tab_IMG.TabOfIMG
            g.DrawImage(Img.Obraz, Img.X, Img.Y, Img.Width, Img.Height)
        Next
        Return _Obraz
    End Function

    Public Function JK_Polacz_Wiele_Image(ByVal TabOfIMG() As JK_Img_Struc.Img, ByVal _Wielkosc As JK_Img_Struc.Size) As Image
        Dim _Obraz As Image
        _Obraz = New Bitmap(CInt(_Wielkosc), CInt(_Wielkosc))
        If _Wielkosc = JK_Img_Struc.Size.Wielkosc_Image_32x32 Then
            _Obraz = My.Resources.Puste_32x32
        Else
            _Obraz = My.Resources.Puste_16x16
        End If

        Dim g As Graphics = Graphics.FromImage(_Obraz)
        ' Later entries in the plain array are drawn on top of earlier ones.
        For Each Img As JK_Img_Struc.Img In TabOfIMG
            g.DrawImage(Img.Obraz, Img.X, Img.Y, Img.Width, Img.Height)
        Next
        Return _Obraz
    End Function

    Public Function JK_Polacz_Image(ByVal _1_img As Image, ByVal _1_x As Integer, ByVal _1_y As Integer, ByVal _1_width As Integer, ByVal _1_height As Integer, ByVal _2_img As Image, ByVal _2_x As Integer, ByVal _2_y As Integer, ByVal _2_width As Integer, ByVal _2_height As Integer, ByVal _Wielkosc As JK_Img_Struc.Size) As Image 'nałóż jeden na drugi

        Dim _Obraz As Image = New Bitmap(CInt(_Wielkosc), CInt(_Wielkosc))
        If _Wielkosc = JK_Img_Struc.Size.Wielkosc_Image_32x32 Then
            _Obraz = My.Resources.Puste_32x32
        Else
            _Obraz = My.Resources.Puste_16x16
        End If

        Dim g As Graphics = Graphics.FromImage(_Obraz)
        g.DrawImage(_1_img, _1_x, _1_y, _1_width, _1_height)
        ' The second image is drawn after the first and so lies over it.
        g.DrawImage(_2_img, _2_x, _2_y, _2_width, _2_height)

        Return _Obraz
    End Function


End Module
