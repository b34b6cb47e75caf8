''' <summary>
''' Declares three public module-level variables, two integers and a string, shared program-wide.
''' </summary>
Module Zmienne_PICE_SYMFONIA
    Public _pom_DokumentValue As Integer

    Public _pom_PodmiotID As Integer
    Public _pom_PodmiotName As String


End Module
