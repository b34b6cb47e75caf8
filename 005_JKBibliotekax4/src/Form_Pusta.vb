Imports System.Drawing.Drawing2D


''' <summary>
''' Gives every derived window a custom title strip in place of the native caption, and keeps the
''' window's bounds in the registry between runs. The constructor sets the interface language from
''' the registry before InitializeComponent runs. Load refreshes the caption, fits the strips to
''' FormBorderStyle and restores the bounds stored under "Ustawienia okien" as "Formatka_" &amp;
''' Me.Name. ResizeEnd and FormClosed write those bounds back, but FormClosed skips the write once a
''' reset item has set _Bylo_Kasowanie_Ustawien_Okna. Dragging TSSLabel hands a caption click to
''' Windows, and the menu items open dialogs, mail, websites, the remote-help tool, autostart and
''' language switching.
''' </summary>
Public Class Form_Pusta
    ''' <summary>
    ''' Set by either reset menu item so that FormClosed does not write back the key that was just
    ''' deleted. ResizeEnd does not check it, so a resize or move after a reset writes the key
    ''' again.
    ''' </summary>
    Private _Bylo_Kasowanie_Ustawien_Okna As Boolean = False

    ''' <summary>
    ''' When True, the caption is only me_Text_Nazwa_Aplikacji. Otherwise it is the assembly name
    ''' plus _Licencja_Wersja and the version. Form_Paint_Jezyk recomputes the caption on every
    ''' Paint, so a derived form can change these fields at any time and the strip follows.
    ''' </summary>
    Public me_Text_Tylko_Nazwa_Aplikacji As Boolean = False
    Public me_Text_Nazwa_Aplikacji As String = My.Application.Info.AssemblyName
    ''' <summary>
    ''' Shown modally by TSMI_Opcje_Call. A derived form may put its own options form here; if it is
    ''' set to Nothing, the menu item shows a warning instead of a dialog.
    ''' </summary>
    Public _Form_Opcje As Form = New JK_Form_Opcje
    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HT_CAPTION makes Windows treat a click as a press on a title
    ''' bar and run its own window-move loop.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = 2
    Public me_Text As String
    Public progressBar1 As ProgressBar = New ProgressBar
    Private drag As Boolean
    Private mousex As Integer
    Private mousey As Integer

    ''' <summary>
    ''' Used only by TSSLabel_MouseDown to pass the fake caption click to this window's handle.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' Releases the mouse capture the status label took on MouseDown, so Windows can take the mouse
    ''' for the move loop.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="ReleaseCapture")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    ''' <summary>
    ''' Saves bounds as "top,left,width,height". A negative Top or Left is stored as 1, so a window
    ''' pushed past the top-left edge reopens on screen. For example, Top -8, Left 200 and size
    ''' 800x600 give "1,200,800,600".
    ''' </summary>
    Private Sub Form_Pusta_FormClosed(sender As Object, e As Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim dane As String = ""
        If _Bylo_Kasowanie_Ustawien_Okna = False Then
            dane = IIf(Top < 0, 1, Top) & "," & IIf(Left < 0, 1, Left) & "," & Me.Width & "," & Me.Height
            JK_Rejestry.Rejestr_ZapiszPath("Ustawienia okien", "Formatka_" & Me.Name, dane, False)
        End If
    End Sub

    Private Sub Form1_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
    End Sub

    ''' <summary>
    ''' Windows reads CreateParams when the handle is created, so the style change applies from the
    ''' start.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim baseParams As CreateParams = MyBase.CreateParams
            ' &HC00000 is the Win32 WS_CAPTION style. Clearing it removes the native title bar
            ' while the border style stays, and SS_Gorny takes its place.
            baseParams.Style = baseParams.Style And Not &HC00000
            Return baseParams
        End Get
    End Property

    ''' <summary>
    ''' Reads "Jezyk_Interfejsu": a missing or blank value selects PL, and any other value is parsed
    ''' by name into JK_Jezyk_Interfejsu_Enum. A name that is not a member makes Enum.Parse throw,
    ''' and the exception leaves the constructor.
    ''' </summary>
    Sub New()
        If JK_Rejestry.Rejestr_Czy_jest("Jezyk_Interfejsu", False) = True Then
            If JK_Rejestry.Rejestr_Odczytaj("Jezyk_Interfejsu", False).ToString.Trim = "" Then
                Module_JK_Jezyk_Interfejsu.JK_Jezyk_Interfejsu_Ustaw(Module_JK_Jezyk_Interfejsu.JK_Jezyk_Interfejsu_Enum.PL)
            Else
                Module_JK_Jezyk_Interfejsu.JK_Jezyk_Interfejsu_Ustaw([Enum].Parse(GetType(Module_JK_Jezyk_Interfejsu.JK_Jezyk_Interfejsu_Enum), JK_Rejestry.Rejestr_Odczytaj("Jezyk_Interfejsu", False).ToString.Trim))
            End If
        Else
            Module_JK_Jezyk_Interfejsu.JK_Jezyk_Interfejsu_Ustaw(Module_JK_Jezyk_Interfejsu.JK_Jezyk_Interfejsu_Enum.PL)
        End If
        InitializeComponent()
        Me.Text = ""
        ' This runs before a derived constructor body, so a derived setting of
        ' me_Text_Tylko_Nazwa_Aplikacji only shows after Load or Paint recompute the caption.
        me_Text = IIf(me_Text_Tylko_Nazwa_Aplikacji = True, me_Text_Nazwa_Aplikacji, My.Application.Info.AssemblyName & " [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]")
        Me.TSSLabel.Text = me_Text
        ' The title-strip buttons copy MinimizeBox and MaximizeBox as they are at this point.
        ' Later changes are not mirrored, apart from Load hiding maximize for FixedSingle.
        Me.TSSL_Minimize.Visible = Me.MinimizeBox
        Me.TSSL_Maximize.Visible = Me.MaximizeBox
        Me.Icon = JK_Module1.JK_Ikona_Programu
    End Sub


    Private Sub Form_Pusta_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.me_Text = IIf(me_Text_Tylko_Nazwa_Aplikacji = True, me_Text_Nazwa_Aplikacji, My.Application.Info.AssemblyName & " [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]")
        Me.TSSLabel.Text = me_Text


        Me.SS_Gorny.Visible = True

        ' The sizing grip appears only for Fixed3D, Sizable and SizableToolWindow. Or on Booleans
        ' evaluates all three comparisons, which is harmless here.
        Me.SS_Dolny.SizingGrip = Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D Or Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable Or Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        ' With no border the whole top strip is hidden, so the window has no minimize, maximize or
        ' close labels.
        If Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None Then
            Me.SS_Gorny.Visible = False
        End If
        If Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle Then
            Me.TSSL_Maximize.Visible = False
        End If

        JK_Funkcje_Graficzne.JK_Dodaj_Handler_MouseEnter_Leave(Me)

        TSL_Status.TextAlign = ContentAlignment.MiddleLeft

        JK_Rejestry.Rejestr_Zapisz("Parametry2", Module_JK_Funkcje.JK_Kr(Module_JK_Funkcje.JK_Kr(Now.ToString & 12345, True, ""), True, ""), False)

        'Okno z ustawieniami okien
        Dim dane As String
        ' Returns the stored bounds. If the key is absent, it first writes the current bounds,
        ' with the same clamping of negatives to 1, and returns those. The part order matches what
        ' ResizeEnd and FormClosed write.
        dane = JK_Rejestry.Rejestr_OdczytajPath_DopiszJakNieMa("Ustawienia okien", "Formatka_" & Me.Name, IIf(Me.Top < 0, 1, Me.Top) & "," & IIf(Me.Left < 0, 1, Me.Left) & "," & Me.Width & "," & Me.Height)
        ' Each part is converted implicitly to Integer. A non-numeric part or fewer than four
        ' parts throws here. For example, "1,200,800,600" gives Top 1, Left 200, Width 800 and
        ' Height 600.
        Me.Top = dane.Split(",")(0)
        Me.Left = dane.Split(",")(1)
        Me.Width = dane.Split(",")(2)
        Me.Height = dane.Split(",")(3)

    End Sub


    ''' <summary>
    ''' Handles Paint next to the empty Form1_Paint, so this runs on every repaint: it refreshes the
    ''' caption and then passes the visible texts to the language routine.
    ''' </summary>
    Sub Form_Paint_Jezyk() Handles Me.Paint
        Me.me_Text = IIf(me_Text_Tylko_Nazwa_Aplikacji = True, me_Text_Nazwa_Aplikacji, My.Application.Info.AssemblyName & " [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]")
        Me.TSSLabel.Text = me_Text

        Wszystkie_Formanty(Me)
    End Sub

    ''' <summary>
    ''' Recurses only into Buttons and GroupBoxes, so a Button inside a Panel or TabPage is never
    ''' reached. Each non-blank Text goes to JK_Jezyk_Interfejsu_Oddaj, and any exception is
    ''' swallowed so one control cannot stop the walk.
    ''' </summary>
    Private Sub Wszystkie_Formanty(ByVal _Formant As Control)
        For Each _Formant_Podrzedny As Control In _Formant.Controls
            If TypeOf _Formant_Podrzedny Is Button Or TypeOf _Formant_Podrzedny Is GroupBox Then
                Try
                    If _Formant_Podrzedny.Text.Trim <> "" Then
                        JK_Jezyk_Interfejsu_Oddaj(_Formant_Podrzedny.Text)
                    End If
                Catch ex As Exception

                End Try
                If _Formant_Podrzedny.Controls.Count > 0 Then
                    Wszystkie_Formanty(_Formant_Podrzedny)
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Public so callers outside the menu can open the options. It first calls JK_Czy_Demo_DLL with
    ''' its own name, then shows _Form_Opcje modally, or shows a red warning when the field is
    ''' Nothing.
    ''' </summary>
    Sub TSMI_Opcje_Call()
        Module_JK_Licencja.JK_Czy_Demo_DLL("TSMI_Opcje_Call")
        If IsNothing(_Form_Opcje) Then
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Uwaga", "Aby zmienić to okno należy podstawić|pod zmienną _Form_Opcje|obiekt (formatkę) opcji.", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
        Else
            _Form_Opcje.ShowDialog()
        End If
    End Sub

    Private Sub TSSL_Minimize_Click(sender As Object, e As EventArgs) Handles TSSL_Minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The image shows the action the next click will take: Restore while maximized, Maximize
    ''' otherwise.
    ''' </summary>
    Private Sub TSSL_Maximize_Click(sender As Object, e As EventArgs) Handles TSSL_Maximize.Click
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
            TSSL_Maximize.Image = My.Resources.Maximize_win_flat_16x16
        Else
            Me.WindowState = FormWindowState.Maximized
            TSSL_Maximize.Image = My.Resources.Restore_win_flat_16x16
        End If
    End Sub

    Private Sub TSSL_Zamknij_Click(sender As Object, e As EventArgs) Handles TSSL_Zamknij.Click
        Me.Close()
    End Sub

    Private Sub TSSL_Autor_Click(sender As Object, e As EventArgs) Handles TSSL_Autor.Click
        Dim Form_Autor As New JK_Form_Autor
        Form_Autor.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Shown modeless but owned by this form, so it stays in front of it and closes with it.
    ''' </summary>
    Private Sub TSSL_Pomoc_Click(sender As Object, e As EventArgs) Handles TSSL_Pomoc.Click
        Dim Form_Pomoc As New JK_Bibliotekax_4.JK_Form_Pomoc
        Form_Pomoc.Show(Me)

    End Sub

    Private Sub TSSL_MouseHover(sender As Object, e As EventArgs) Handles TSSL_Autor.MouseHover, TSSL_Pomoc.MouseHover, TSSL_Poczta.MouseHover, TSSLabel.MouseHover, TSSL_Minimize.MouseHover, TSSL_Maximize.MouseHover, TSSL_Minimize.MouseLeave, TSSL_Zamknij.MouseHover
    End Sub

    Private Sub TSSL_MouseLeave(sender As Object, e As EventArgs) Handles TSSL_Autor.MouseLeave, TSSL_Pomoc.MouseLeave, TSSL_Poczta.MouseLeave, TSSLabel.MouseLeave, TSSL_Zamknij.MouseLeave, TSSL_Maximize.MouseLeave
    End Sub

    Private Sub TSSL_Poczta_Click(sender As Object, e As EventArgs) Handles TSSL_Poczta.Click
    End Sub

    ''' <summary>
    ''' A single left click starts the system drag, and SendMessage returns only after the button is
    ''' released. A double click also sends its first click through this drag branch.
    ''' </summary>
    Private Sub TSSLabel_MouseDown(sender As Object, e As MouseEventArgs) Handles TSSLabel.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And e.Clicks = 1 Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
        End If
        ' A double click toggles between Normal and Maximized and swaps the icon the same way as
        ' TSSL_Maximize_Click. In the Minimized state neither branch matches, so nothing happens.
        If e.Button = Windows.Forms.MouseButtons.Left And e.Clicks = 2 Then
            ReleaseCapture()
            If Me.WindowState = FormWindowState.Maximized Then
                TSSL_Maximize.Image = My.Resources.Maximize_win_flat_16x16
                Me.WindowState = FormWindowState.Normal
                Exit Sub
            End If

            If Me.WindowState = FormWindowState.Normal Then
                TSSL_Maximize.Image = My.Resources.Restore_win_flat_16x16
                Me.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        End If
    End Sub

    Private Sub TSMI_ZmianaHasla_Click(sender As Object, e As EventArgs) Handles TSMI_ZmianaHasla.Click
        Dim Form_ZmHaslaKonfig As New JK_Form_Zmiana_Hasla
        Form_ZmHaslaKonfig.ShowDialog(Me)
    End Sub

    Private Sub TSMI_Opcje_Click(sender As Object, e As EventArgs) Handles TSMI_Opcje.Click
        TSMI_Opcje_Call()

    End Sub

    Private Sub TSMI_Poczta_Click(sender As Object, e As EventArgs) Handles TSMI_Poczta.Click
        ' Opens a mail to JK_Poczta_Adres_Dla_Bledow, with the assembly name in the subject and an
        ' empty body header, through JK_Wyslij_Poczte.
        Module_JK_Poczta.JK_Wyslij_Poczte(Module_JK_Poczta.JK_Poczta_Adres_Dla_Bledow, "Zgłoszenie dotyczące aplikacji  : " & My.Application.Info.AssemblyName.Trim, "Treść zgłoszenia : " & vbNewLine & vbNewLine, True)
    End Sub

    Private Sub TSMI_Aktualizacja_Click(sender As Object, e As EventArgs) Handles TSMI_Aktualizacja.Click
        JK_Update_Start(False, TSMI_Aktualizacja)
    End Sub

    ''' <summary>
    ''' Pings JK_strona_WWW2 first and JK_strona_WWW second, each with a 1000 ms timeout, and opens
    ''' the first that answers. If neither answers, nothing is shown. A failure while launching the
    ''' browser is swallowed.
    ''' </summary>
    Private Sub TSMI_WWW_Click(sender As Object, e As EventArgs) Handles TSMI_WWW.Click
        If My.Computer.Network.Ping(JK_Module1.JK_strona_WWW2, 1000) Then
            Try
                System.Diagnostics.Process.Start(JK_Module1.JK_strona_WWW2)
            Catch ex As Exception

            End Try
            Exit Sub
        End If
        If My.Computer.Network.Ping(JK_Module1.JK_strona_WWW, 1000) Then
            Try
                System.Diagnostics.Process.Start(JK_Module1.JK_strona_WWW)
            Catch ex As Exception

            End Try
            Exit Sub
        End If
    End Sub

    Private Sub TSMI_UstawieniaSMTP_Click(sender As Object, e As EventArgs) Handles TSMI_UstawieniaSMTP.Click
        Dim Form_Poczte_Ustawienia As New JK_Form_Poczta_SMTP_Ustawienia
        Form_Poczte_Ustawienia.ShowDialog()

    End Sub

    Private Sub TSMI_Jezyk_Click(sender As Object, e As EventArgs) Handles TSMI_PL.Click, TSMI_DE.Click, TSMI_EN.Click, TSMI_RU.Click
        ' The clicked item's Text must match an enum member name once "EN" is replaced by "US", so
        ' the English item selects the US member. Any other text makes Enum.Parse throw.
        Module_JK_Jezyk_Interfejsu.JK_Jezyk_Interfejsu_Ustaw([Enum].Parse(GetType(Module_JK_Jezyk_Interfejsu.JK_Jezyk_Interfejsu_Enum), Replace(CType(sender, ToolStripMenuItem).Text, "EN", "US")))
    End Sub

    Private Sub TSMI_AutoStart_Click(sender As Object, e As EventArgs) Handles TSMI_AutoStart.Click
        ' Checked was just set from the registry in TSB_Konfig_DropDownOpening, so a checked item
        ' means autostart exists and the click removes it. Otherwise the click adds it.
        If TSMI_AutoStart.Checked = True Then
            JK_Rejestry.Rejestr_Run_Usun()
        Else
            JK_Rejestry.Rejestr_Run_Dodaj()
        End If

    End Sub

    Private Sub TSB_Konfig_DropDownOpened(sender As Object, e As EventArgs) Handles TSB_Konfig.DropDownOpened
        ' Keeps the separator visible only while the autostart item is, so hiding the item leaves
        ' no lone divider.
        ToolStripSeparator2.Visible = TSMI_AutoStart.Visible
    End Sub

    Private Sub TSB_Konfig_DropDownOpening(sender As Object, e As EventArgs) Handles TSB_Konfig.DropDownOpening
        TSMI_AutoStart.Checked = JK_Rejestry.Rejestr_Run_Czy_jest()
    End Sub

    Private Sub TSMI_Operatorzy_Click(sender As Object, e As EventArgs) Handles TSMI_Operatorzy.Click
        Dim Form_Operatorzy As New JK_Form_Operatorzy()
        Form_Operatorzy.ShowDialog(Me)
    End Sub

    Private Sub TSMI_Serwis_Click(sender As Object, e As EventArgs) Handles TSMI_Serwis.Click
        ' Tries two service hosts in order, like TSMI_WWW_Click. If neither answers, it falls back
        ' to the same report mail as TSMI_Poczta_Click.
        If My.Computer.Network.Ping("serwis.vendor.example", 1000) Then
            Try
                System.Diagnostics.Process.Start("http://serwis.vendor.example")
            Catch ex As Exception

            End Try
            Exit Sub
        End If
        If My.Computer.Network.Ping("serwis.vendor2.example", 1000) Then
            Try
                System.Diagnostics.Process.Start("http://serwis.vendor2.example")
            Catch ex As Exception

            End Try
            Exit Sub
        End If
        Module_JK_Poczta.JK_Wyslij_Poczte(Module_JK_Poczta.JK_Poczta_Adres_Dla_Bledow, "Zgłoszenie dotyczące aplikacji  : " & My.Application.Info.AssemblyName.Trim, "Treść zgłoszenia : " & vbNewLine & vbNewLine, True)
    End Sub

    Private Sub TSMI_TeamViewer_Click(sender As Object, e As EventArgs) Handles TSMI_TeamViewer.Click
        ' The form stays disabled while the downloads run synchronously on the UI thread, which
        ' blocks a second click from starting another download.
        Me.Enabled = False

        ' The helper executable is fetched only when it is not already in the application folder.
        ' Each of the three sources is tried only after the one before it throws.
        If System.IO.File.Exists(JK_LastChar(My.Application.Info.DirectoryPath, "\") & "GarlaTo_pomoc_zdalna_TeamViewer.exe") = False Then

            Try
                Dim x As New System.Net.WebClient
                x.DownloadFile(New Uri("http://vendor.example/GarlaTo_pomoc_zdalna_TeamViewer.exe"), JK_LastChar(My.Application.Info.DirectoryPath, "\") & "GarlaTo_pomoc_zdalna_TeamViewer.exe")
            Catch ex As Exception
                Try
                    Dim x2 As New System.Net.WebClient
                    x2.DownloadFile(New Uri("http://vendor2.example/GarlaTo_pomoc_zdalna_TeamViewer.exe"), JK_LastChar(My.Application.Info.DirectoryPath, "\") & "GarlaTo_pomoc_zdalna_TeamViewer.exe")
                Catch ex2 As Exception
                    Try
                        Dim x3 As New System.Net.WebClient
                        x3.DownloadFile(New Uri("http://vendor3.example/GarlaTo_pomoc_zdalna_TeamViewer.exe"), JK_LastChar(My.Application.Info.DirectoryPath, "\") & "GarlaTo_pomoc_zdalna_TeamViewer.exe")
                    Catch ex3 As Exception
                        Module_JK_Funkcje.oo()
                    End Try
                End Try
            End Try
        End If
        ' Checked again after the download, so the file is launched whether it was already there
        ' or just fetched. If it is still missing, the message tells the user to fetch it
        ' manually.
        If System.IO.File.Exists(JK_LastChar(My.Application.Info.DirectoryPath, "\") & "GarlaTo_pomoc_zdalna_TeamViewer.exe") = True Then

            Try
                System.Diagnostics.Process.Start(JK_LastChar(My.Application.Info.DirectoryPath, "\") & "GarlaTo_pomoc_zdalna_TeamViewer.exe")
            Catch ex3 As Exception
                Module_JK_Funkcje.oo()
            End Try

        Else
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Informacja, "", "|Nie udało się pobrać programu TeamViewer!|Pobierz go samodzielnie i uruchom z adresu:|http://vendor.example/GarlaTo_pomoc_zdalna_TeamViewer.exe", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
        End If

        Me.Enabled = True
    End Sub

    Private Sub TSMI_UmowaLicencyjna_Click(sender As Object, e As EventArgs) Handles TSMI_UmowaLicencyjna.Click
        ' Reuses the licence form as a read-only viewer: the accept button is disabled and the
        ' close button hidden. When an acceptance date is stored, the disabled button shows it.
        Dim Form_JK_Licencja As New JK_Form_Licencja
        Form_JK_Licencja.RichTextBox1.Rtf = My.Resources.JK_Umowa_Licencyjna1
        Form_JK_Licencja.Button_Akceptuje.Enabled = False
        Form_JK_Licencja.Button_Zamknij.Visible = False
        If JK_Rejestry.Rejestr_Czy_jest("Parametry L data", False) = True Then
            Form_JK_Licencja.Button_Akceptuje.Text = "Licencja została zaakceptowana dnia: " & JK_Rejestry.Rejestr_Odczytaj("Parametry L data", False)
        End If
        Form_JK_Licencja.ShowDialog(Me)
    End Sub

    Private Sub TSMI_Gwarancja_Click(sender As Object, e As EventArgs) Handles TSMI_Gwarancja.Click
        ' Same read-only viewer as the licence item, but with the warranty text and the "Parametry
        ' G data" date.
        Dim Form_JK_Gwarancja As New JK_Form_Licencja
        Form_JK_Gwarancja.RichTextBox1.Rtf = My.Resources.JK_Warunki_Gwarancji1
        Form_JK_Gwarancja.Button_Akceptuje.Enabled = False
        Form_JK_Gwarancja.Button_Zamknij.Visible = False
        If JK_Rejestry.Rejestr_Czy_jest("Parametry G data", False) = True Then
            Form_JK_Gwarancja.Button_Akceptuje.Text = "Gwarancja została zaakceptowana dnia: " & JK_Rejestry.Rejestr_Odczytaj("Parametry G data", False)
        End If
        Form_JK_Gwarancja.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Windows Forms raises ResizeEnd after a move as well as after a resize, so dragging the
    ''' window also stores its position. ResumeLayout pairs with the SuspendLayout in ResizeBegin.
    ''' </summary>
    Private Sub Form_Pusta_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Dim dane As String
        dane = IIf(Me.Top < 0, 1, Me.Top) & "," & IIf(Me.Left < 0, 1, Me.Left) & "," & Me.Width & "," & Me.Height
        JK_Rejestry.Rejestr_ZapiszPath("Ustawienia okien", "Formatka_" & Me.Name, dane, False)
        Me.ResumeLayout()
    End Sub

    Private Sub TSMI_RestetujPolozenieOknaBiezacego_Click(sender As Object, e As EventArgs) Handles TSMI_RestetujPolozenieOknaBiezacego.Click
        ' Deletes only this form's key. The next Load writes fresh bounds from the designer values
        ' through Rejestr_OdczytajPath_DopiszJakNieMa.
        JK_Rejestry.Rejestr_UsunRejestr("Ustawienia okien", "Formatka_" & Me.Name)
        JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Zielony, JK_Funkcje_Graficzne._Ikona.ICO_Informacja, "", "||Ustawienia okna zostały zresetowane!||Domyślne ustawienia zostaną zastosowane po ponownym otwarciu.", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
        _Bylo_Kasowanie_Ustawien_Okna = True
    End Sub

    Private Sub TSMI_RestetujPolozenieOknaAll_Click(sender As Object, e As EventArgs) Handles TSMI_RestetujPolozenieOknaAll.Click
        ' Deletes the stored bounds of every form. Only this form's flag is set, so other open
        ' forms write their own keys again when they close.
        JK_Rejestry.Rejestr_UsunRejestrTree("Ustawienia okien")
        JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Zielony, JK_Funkcje_Graficzne._Ikona.ICO_Informacja, "", "||Ustawienia okien zostały zresetowane!||Domyślne ustawienia zostaną zastosowane po ponownym otwarciu.", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
        _Bylo_Kasowanie_Ustawien_Okna = True
    End Sub

    Private Sub Form_Pusta_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        Me.SuspendLayout()

    End Sub


    Private Sub TSMI_Konfiguracja_Click(sender As Object, e As EventArgs) Handles TSMI_Konfiguracja.Click

    End Sub

    Private Sub EksportujUstawieniaDoPlikuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TSMI_Konfiguracja_Eksportuj.Click
        JK_Rejestry.Rejestr_Eksportuj_Do_Pliku()

    End Sub

    Private Sub TSMI_Konfiguracja_Konfiguracja_Click(sender As Object, e As EventArgs) Handles TSMI_Konfiguracja_Konfiguracja.Click
        Dim Form_Log_Serwer As New JK_Form_Log_Serwer
        Form_Log_Serwer.ShowDialog(Me)
        ' After the dialog, if the stored log folder does not exist, logging falls back to the
        ' application folder. If the key is missing, the application folder is written as its
        ' default. The restart notice is shown every time, whatever was changed.
        If System.IO.Directory.Exists(JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("Ścieżka do plików LOG", My.Application.Info.DirectoryPath)) = False Then
            LOG_Ustaw_Sciezke_Do_Pliku(My.Application.Info.DirectoryPath)
        End If
        JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "", "||Aby zmiany zostały wprowadzone uruchom ponownie aplikację!", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)

    End Sub
End Class
