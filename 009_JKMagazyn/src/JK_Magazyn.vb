' Designer half of the JK_Magazyn form, built on JK_Bibliotekax_4.Form_Pusta, which frees the
' designer's component container on disposal and declares the form's grid columns and a few
' fields.
Option Explicit On

Imports System.Object
Imports JK_Bibliotekax_4
Imports System
Imports System.Threading
Imports System.Collections.Generic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class JK_Magazyn
    Inherits JK_Bibliotekax_4.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class dispose even if releasing the components throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), and stay
            ' Nothing when the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these eight grid columns, seven text columns and one
    ''' checkbox column.
    ''' </summary>
    Friend WithEvents DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_NR_ART As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_Netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_Brutto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_visible As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_WZ_ELEM_Operator1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_EAN_X As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_WZ_ELEM_TwrID As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Public fields start at 0 and False until assigned.
    ''' </summary>
    Public _pom_ilosc_paczek As Integer
    Public demo As Boolean

    ''' <summary>
    ''' A Dim at class level is Private, and both flags start False.
    ''' </summary>
    Dim Zmiana_DGV_WZ1 As boolean
    Dim Zmiana_DGV_WZ2 As boolean
End Class
