''' <summary>
''' Okno postępu: opis w Label i pasek JK_ProgressBar; pokazywane przez Module_JK_Progres.
''' </summary>
Public Class JK_Progress

End Class
