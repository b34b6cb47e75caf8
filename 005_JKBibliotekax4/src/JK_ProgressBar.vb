''' <summary>
''' Declares the class without adding any members or behavior in its body.
''' </summary>
Public Class JK_ProgressBar

End Class
