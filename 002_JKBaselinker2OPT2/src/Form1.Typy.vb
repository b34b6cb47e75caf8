' Declares private helper types nested in Form1, plus a module whose public fields are shared
' program-wide.
Imports System.Web
Imports System.Net.Json
Imports System.Data.OleDb
Imports ADODB
Imports System.Data.SqlClient
Imports JK_Bibliotekax_4.Utils
Imports JK_Bibliotekax_4.Base
Imports IOP_KASBOLib
Imports JK_Bibliotekax_4


Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Every field is a String, so year and month are kept as text.
    ''' </summary>
    Private Structure DefinicjaDokumentu_Class
        Dim symbol As String
        Dim numer As String
        Dim rok_kal As String
        Dim rejestr As String
        Dim miesiac As String
    End Structure
    ''' <summary>
    ''' Members carry explicit integer values, so casting to Integer gives exactly these numbers.
    ''' </summary>
    Private Enum Przeksztalc_do_HA_Enum
        Faktura = 302
        Paragon = 305
        WZ = 306
    End Enum

End Class


Friend Module Module_Funkcje


#Region "Listy wyboru"
    ''' <summary>
    ''' Untyped ArrayList, so entries are not type-checked.
    ''' </summary>
    Public _Lista_Magazynow As New ArrayList
    Public _Lista_Statusow As New ArrayList
    Public pytac_o_kod As Boolean = False


#End Region

End Module
