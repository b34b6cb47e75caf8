' Shows the program's author and licence details together with the support (asysta) expiry, which
' is marked in red once it has lapsed or ends within 60 days. The load handler fills the labels
' from shared licence fields and sets _Licencja_Asysta_Wygasa as a side effect. It also reads or
' seeds the "message read" flag through Rejestr_Czy_jest, Rejestr_Odczytaj and Rejestr_Zapisz.
' Button_Zamknij writes the checkbox state back under the same key, so load and close share that
' stored value.
Imports System

Public Class JK_Form_Autor
    Private Sub Button_Zamknij_Click(sender As System.Object, e As System.EventArgs) Handles Button_Zamknij.Click
        ' Stores TAK or NIE. Load trims and upper-cases the stored value and compares it with TAK,
        ' so any other text reads as unchecked.
        Call Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", IIf(CheckBox_AsystaPrzeczytana.Checked, "TAK", "NIE"), False)
        If CheckBox_AsystaPrzeczytana.Checked = True Then
            ' The date is refreshed only when the box is ticked, so unticking keeps the older
            ' date.
            Call Rejestr_Zapisz("Czy przeczytany komunikat o Asyście (data)", Format(Now, "yyyy-MM-dd"), False)
        End If
        Me.Close()
    End Sub

    Private Sub Form_Autor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = JK_Form_Autor_Text
        Label_Nazwa_Programu.Text = My.Application.Info.AssemblyName + " [ver." + My.Application.Info.Version.ToString + "]"

        ' The panel's default content is replaced only when JK_Logo_Autora differs from the
        ' default logo.
        If Object.Equals(JK_Logo_Autora, JK_Logo_Autora_Domyslne) = False Then
            Panel_Logo_Autor.Controls.Clear()
            Panel_Logo_Autor.BackgroundImage = JK_Logo_Autora
            Panel_Logo_Autor.BackgroundImageLayout = ImageLayout.Zoom
        End If
        '----------------- grafika-------------------------------------------------------------
        AddHandler Button_Drukuj.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Drukuj.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave
        '------------------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------
        Button_Drukuj.Visible = FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\" + "Licencja.rpt")
        '----------------------------------------------------------------------------------------
        Label1.Text = "licencja w wersji " + _Licencja_Wersja + " udzielona dla : "
        Label_Licencja.Text = _Licencja_Text
        Label_Data.Text = _Licencja_Data
        Label_Data_Asysta.Text = _Licencja_Asysta
        '-------------------------------------------------------
        If _Licencja_Asysta_Wygasla = True Then
            ' Support that has already expired also counts as expiring, so _Licencja_Asysta_Wygasa
            ' is true in both cases.
            _Licencja_Asysta_Wygasa = True
            Label_Data_Asysta.ForeColor = Color.Red
            Label_Asysta.ForeColor = Color.Red
        End If
        Try
            ' For example, a date 30 days ahead is earlier than now plus 60 days and turns red,
            ' while one 90 days ahead keeps its colour. Text that CDate cannot parse throws and is
            ' ignored, leaving the colours set above.
            If CDate(Label_Data_Asysta.Text) < Now.AddDays(60) Then
                _Licencja_Asysta_Wygasa = True
                Label_Data_Asysta.ForeColor = Color.Red
            End If
        Catch ex As Exception
        End Try
        Dim Komunikat As String = "Po wygaśnięciu asysty nie będzie możliwości darmowej aktualizacji aplikacji do nowszej wersji!"

        If _Wspolpraca_Z_Optima = True Then
            Komunikat = Komunikat + " Aplikacja może przestać działać z nowszymi wersjami Optimy."
        End If
        If _Wspolpraca_Z_Subiekt = True Then
            Komunikat = Komunikat + " Aplikacja może przestać działać z nowszymi wersjami Subiekta."
        End If
        Komunikat = Komunikat + " W celu przedłużenia asysty lub uzyskania dodatkowych informacji, proszę o kontakt ze sprzedawcą aplikacji."
        Label_Asysta.Text = Komunikat
        ' On first run the key is missing, so it is created as NIE with today's date and the
        ' checkbox starts cleared.
        If Rejestr_Czy_jest("Czy przeczytany komunikat o Asyście", False) = True Then
            CheckBox_AsystaPrzeczytana.Checked = Rejestr_Odczytaj("Czy przeczytany komunikat o Asyście", False).ToString.Trim.ToUpper = "TAK"
        Else
            CheckBox_AsystaPrzeczytana.Checked = False
            Call Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", "NIE", False)
            Call Rejestr_Zapisz("Czy przeczytany komunikat o Asyście (data)", Format(Now, "yyyy-MM-dd"), False)
        End If
    End Sub
    Private Sub Button_Drukuj_Click(sender As System.Object, e As System.EventArgs) Handles Button_Drukuj.Click
    End Sub
    Private Sub LinkLabel_WWW_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_WWW.LinkClicked
        Try
            ' Opens the link text with the system's default handler, and any failure is swallowed
            ' without a message.
            System.Diagnostics.Process.Start(LinkLabel_WWW.Text)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub LinkLabel_EMAIL_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_EMAIL.LinkClicked
        Call JK_Wyslij_Poczte(LinkLabel_EMAIL.Text.Trim, "", "", True)
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim ListaProcessow As System.Diagnostics.Process() = Diagnostics.Process.GetProcesses
        For Each proc As Diagnostics.Process In ListaProcessow
            If proc.ProcessName = My.Application.Info.AssemblyName Then
                ' The current process matches as well, so the loop can end this program before it
                ' reaches later matches.
                proc.Kill()
            End If
        Next
    End Sub
End Class
