''' <summary>
''' Okno postępu pobierania licencji, pokazywane (Show) przez FTP_Licencja: wołający wpisuje stan
''' do Label1 i na końcu ukrywa JK_ProgressBar1.
''' </summary>
Public Class JK_Form_Licencje

End Class
