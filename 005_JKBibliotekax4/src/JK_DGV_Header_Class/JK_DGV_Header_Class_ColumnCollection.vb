' Acts as a column collection that ignores add, insert and remove requests unless CalledByHeader
' was set to True just before. Each allowed call resets the flag to False, so setting it once
' permits exactly one change. Refused Add calls return -1, while refused AddRange, Insert, Remove
' and RemoveAt return silently. Clear is never guarded.
Namespace JK_DGV_Header_Class
Public Class JK_DGV_Header_Class_ColumnCollection : Inherits DataGridViewColumnCollection
    Private _calledByHeader As Boolean = False
    Private _parent As DataGridView

    Public Sub New(ByRef dgv As DataGridView)
        MyBase.New(dgv)
        _parent = dgv
    End Sub

    ''' <summary>
    ''' Callers set this to True just before a change they want applied; the next guarded add,
    ''' insert or remove consumes it.
    ''' </summary>
    Public Property CalledByHeader() As Boolean
        Get
            Return _calledByHeader
        End Get
        Set(value As Boolean)
            _calledByHeader = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the base index on success or -1 when refused. Example: with the flag False,
    ''' Add("a","A") returns -1 and adds nothing. Setting the flag True and calling again adds the
    ''' column and clears the flag, so a third call returns -1 again.
    ''' </summary>
    Public Overrides Function Add(columnName As String, headerText As String) As Integer
        If _calledByHeader Then
            _calledByHeader = False
            Return MyBase.Add(columnName, headerText)
        End If

        Return (-1)
    End Function

    Public Overrides Function Add(dataGridViewColumn As DataGridViewColumn) As Integer
        If _calledByHeader Then
            _calledByHeader = False
            Return MyBase.Add(dataGridViewColumn)
        End If

        Return (-1)
    End Function

    ''' <summary>
    ''' A refused AddRange adds none of the columns and leaves the flag False.
    ''' </summary>
    Public Overrides Sub AddRange(ParamArray dataGridViewColumns() As DataGridViewColumn)
        If _calledByHeader Then
            _calledByHeader = False
            MyBase.AddRange(dataGridViewColumns)
        End If
    End Sub

    ''' <summary>
    ''' Clear runs regardless of the flag and does not reset it, so a flag set before Clear still
    ''' allows the next guarded change.
    ''' </summary>
    Public Overrides Sub Clear()
        MyBase.Clear()
    End Sub

    Public Overrides Sub Insert(columnIndex As Integer, dataGridViewColumn As DataGridViewColumn)
        If _calledByHeader Then
            _calledByHeader = False
            MyBase.Insert(columnIndex, dataGridViewColumn)
        End If
    End Sub

    Public Overrides Sub Remove(columnName As String)
        If _calledByHeader Then
            _calledByHeader = False
            MyBase.Remove(columnName)
        End If
    End Sub

    Public Overrides Sub Remove(dataGridViewColumn As DataGridViewColumn)
        If _calledByHeader Then
            _calledByHeader = False
            MyBase.Remove(dataGridViewColumn)
        End If
    End Sub

    Public Overrides Sub RemoveAt(index As Integer)
        If _calledByHeader Then
            _calledByHeader = False
            MyBase.RemoveAt(index)
        End If
    End Sub

End Class
End Namespace
