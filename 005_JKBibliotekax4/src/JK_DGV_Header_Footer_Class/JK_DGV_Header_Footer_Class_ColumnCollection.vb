' Column collection that refuses add, insert and remove requests unless CalledByFooter was set to
' True just before. Each guarded call resets the flag when it goes through, so one setting allows
' exactly one change. A refused Add returns -1 instead of an index, and the other refused calls do
' nothing. Clear goes straight to the base collection without the check.
Imports System.Windows.Forms


Namespace JK_DGV_Header_Footer_Class

    Public Class JK_DGV_Header_Footer_Class_ColumnCollection
        Inherits DataGridViewColumnCollection

        ''' <summary>
        ''' One-shot permission: True lets the next guarded call through, and that call sets it back
        ''' to False.
        ''' </summary>
        Private _calledByFooter As Boolean = False
        Private _parent As DataGridView

        ''' <summary>
        ''' The grid passed in becomes the owner of the base collection and is also kept in _parent.
        ''' </summary>
        Public Sub New( _
            ByRef dgv As DataGridView)


            MyBase.New(dgv)

            ' Save the footerDataGridView as a member of the footer
            ' collection to be used in performing the various operations.
            _parent = dgv

        End Sub

        Public Property CalledByFooter() As Boolean
            Get
                Return _calledByFooter
            End Get
            Set(ByVal Value As Boolean)
                _calledByFooter = Value
            End Set
        End Property

        Public Overrides Function Add( _
            ByVal columnName As String, _
            ByVal headerText As String) As Integer

            If _calledByFooter Then

                ' The flag is reset before the base call, so it is used up even if the base Add
                ' throws.
                _calledByFooter = False
                Return MyBase.Add( _
                    columnName, _
                    headerText)

            End If

            ' -1 is never a valid column index, so callers can tell a refused Add from a real one.
            Return -1

        End Function

        Public Overrides Function Add( _
            ByVal dataGridViewColumn As DataGridViewColumn) As Integer

            If _calledByFooter Then
                _calledByFooter = False
                Return MyBase.Add(dataGridViewColumn)
            End If

            Return -1

        End Function

        Public Overrides Sub AddRange( _
            ByVal ParamArray dataGridViewColumns() As DataGridViewColumn)

            If _calledByFooter Then
                _calledByFooter = False
                ' The whole array counts as one change, so a single flag setting adds every column
                ' in it.
                MyBase.AddRange(dataGridViewColumns)
            End If

        End Sub

        Public Overrides Sub Clear()
            MyBase.Clear()

        End Sub

        Public Overrides Sub Insert( _
            ByVal columnIndex As Integer, _
            ByVal dataGridViewColumn As DataGridViewColumn)

            If _calledByFooter Then

                _calledByFooter = False
                MyBase.Insert( _
                    columnIndex, _
                    dataGridViewColumn)

            End If

        End Sub

        Public Overrides Sub Remove( _
            ByVal columnName As String)

            If _calledByFooter Then

                _calledByFooter = False
                MyBase.Remove(columnName)

            End If

        End Sub

        Public Overrides Sub Remove( _
            ByVal dataGridViewColumn As DataGridViewColumn)

            If _calledByFooter Then

                _calledByFooter = False
                MyBase.Remove(dataGridViewColumn)

            End If

        End Sub

        Public Overrides Sub RemoveAt( _
            ByVal index As Integer)

            If _calledByFooter Then

                _calledByFooter = False
                MyBase.RemoveAt(index)

            End If

        End Sub

    End Class
End Namespace
