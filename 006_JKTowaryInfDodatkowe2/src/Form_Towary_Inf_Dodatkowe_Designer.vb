Partial Class Form_Towary_Inf_Dodatkowe
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Declaring these fields WithEvents lets other parts of this partial class attach handlers
    ''' with Handles clauses, so renaming a field means renaming every Handles reference to it.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    ''' <summary>
    ''' Button_Odswiez and Button_Importuj are Public, while most fields here are Friend, so code in
    ''' any assembly that holds this form can reach them; changing their access or type can break
    ''' callers outside this project.
    ''' </summary>
    Public WithEvents Button_Odswiez As Button
    Public WithEvents Button_Importuj As Button
    ''' <summary>
    ''' The tab pages are declared out of numeric order (3 to 6, then 1, later 2, 7 and 8);
    ''' declaration order has no effect on the order tabs appear, which follows the order pages sit
    ''' in their TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TabPage1 As TabPage
    ''' <summary>
    ''' A column's declared type fixes which kind of cell it creates, so changing one of these from
    ''' a text-box column to an image or check-box column changes what values its cells accept and
    ''' show.
    ''' </summary>
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents TabPage2 As TabPage
    ''' <summary>
    ''' Six grids are declared (1 to 5 and 7), all Public and WithEvents, so outside code can read
    ''' or fill their rows directly and their events can be handled with Handles clauses.
    ''' </summary>
    Public WithEvents DataGridView1 As DataGridView
    Public WithEvents DataGridView7 As DataGridView
    Public WithEvents DataGridView2 As DataGridView
    Public WithEvents DataGridView3 As DataGridView
    Public WithEvents DataGridView4 As DataGridView
    Public WithEvents DataGridView5 As DataGridView
    ''' <summary>
    ''' Button_Eksportuj is also Public, so all three buttons declared here can be reached from
    ''' outside the form.
    ''' </summary>
    Public WithEvents Button_Eksportuj As Button
    ''' <summary>
    ''' OpenFileDialog1 is a component, not a control placed on the form; ShowDialog returns
    ''' DialogResult.OK only when the user confirms a choice, and FileName is meaningful only after
    ''' that.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    ''' <summary>
    ''' Image columns display Image values; a cell with no value shows the column's default
    ''' placeholder unless a NullValue is set in its style.
    ''' </summary>
    Friend WithEvents Column5 As DataGridViewImageColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn98 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' DGV_JM_Nazwa, DGV_EAN_Nazwa, DGV_Atrybuty_Nazwa, DGV_Opisy_Nazwa and
    ''' DGV_Pozycjonowanie_Nazwa are the only columns with descriptive names; the rest keep numbered
    ''' names, so check which grid a numbered column belongs to before referencing it.
    ''' </summary>
    Friend WithEvents DGV_JM_Nazwa As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn100 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn101 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn102 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewImageColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As DataGridViewTextBoxColumn
    Friend WithEvents DGV_EAN_Nazwa As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Despite its text-box style name, this column is declared as a DataGridViewCheckBoxColumn, so
    ''' its cells hold check-box values rather than free text.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewCheckBoxColumn
    ''' <summary>
    ''' Column7, Column8 and Column9 are image columns, while the other ColumnN fields in this run
    ''' hold text, so code reading their cell values must expect different value types.
    ''' </summary>
    Friend WithEvents Column7 As DataGridViewImageColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewImageColumn
    Friend WithEvents Column9 As DataGridViewImageColumn
    Friend WithEvents DGV_Atrybuty_Nazwa As DataGridViewTextBoxColumn
    Friend WithEvents DGV_Opisy_Nazwa As DataGridViewTextBoxColumn
    Friend WithEvents DGV_Pozycjonowanie_Nazwa As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The numbers in these column names skip widely (21, 25 to 30, 32, 39, 58, 60 to 62, 77, 80 to
    ''' 85); they imply no position, since display order comes from the order columns are added to a
    ''' grid and from DisplayIndex.
    ''' </summary>
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn3 As DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn39 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn58 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn60 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn61 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn62 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn77 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn80 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn81 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn82 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn83 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn84 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn85 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' TabPage7 and TabPage8 are declared after all the columns, which again does not affect where
    ''' they appear among the tabs.
    ''' </summary>
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents TabPage8 As TabPage

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components throws, so
        ' the base form still releases its handle and child controls.
        Try
            ' disposing is True only on an explicit Dispose call; on the finalizer path it is
            ' False and components is left alone, and the Nothing check covers a form whose
            ' container was never created.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component that was added to it.
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base class apply the same split between explicit
            ' disposal and finalization.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
