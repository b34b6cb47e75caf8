''' <summary>
''' Saves DataGridView column widths through JK_Rejestry in the "Ustawienia okien" section, one
''' entry per column keyed "DGV_Towary_" plus the column name, and restores them later. The save
''' methods write a four-field comma string whose third field is the width; the read methods split
''' it and apply only that field.
''' </summary>
Public Module JK_Funkcje_DGV

    'DataGridView ↓

    Public Sub JK_Funkcje_DGV_Save_Columns_Width(ByVal _DGV As DataGridView)

        Dim column As DataGridViewColumn
        For Each column In _DGV.Columns
            Try
                ' A width below MinimumWidth is stored as MinimumWidth: width 3 with minimum 5
                ' gives "-1,-1,5,-1", and width 80 gives "-1,-1,80,-1".
                Dim Value_StrDGV As String = "-1,-1," & IIf(column.Width < column.MinimumWidth, column.MinimumWidth, column.Width) & ",-1"
                JK_Rejestry.Rejestr_ZapiszPath("Ustawienia okien", "DGV_Towary_" & column.Name, Value_StrDGV, False)
            Catch ex As Exception
                oo()
            End Try
        Next

    End Sub

    Public Sub JK_Funkcje_DGV_Save_Column_Width(ByVal e As DataGridViewColumnEventArgs)

        Dim Value_StrDGV As String = "-1,-1," & IIf(e.Column.Width < e.Column.MinimumWidth, e.Column.MinimumWidth, e.Column.Width) & ",-1"
        JK_Rejestry.Rejestr_ZapiszPath("Ustawienia okien", "DGV_Towary_" & e.Column.Name, Value_StrDGV, False)

    End Sub


    Public Sub JK_Funkcje_DGV_Read_Columns_Width(ByVal _DGV As DataGridView)

        Dim column As DataGridViewColumn
        For Each column In _DGV.Columns
            Try
                Dim w_Value = CStr(JK_Rejestry.Rejestr_OdczytajPath("Ustawienia okien", "DGV_Towary_" & column.Name, False))
                If w_Value.Trim = "" Then Continue For

                Dim Value() = w_Value.Split(",")
                ' Index 2 is the width field written by the save methods; a value with fewer than
                ' three fields throws, and the Catch skips only this column.
                w_Value = Value(2)

                column.Width = w_Value

            Catch ex As Exception
                oo()
            End Try
        Next

    End Sub

    Public Sub JK_Funkcje_DGV_Read_Column_Width(ByVal _DGV As DataGridView, ByVal _Column_Name As String)

        Try

            Dim w_Value = CStr(JK_Rejestry.Rejestr_OdczytajPath("Ustawienia okien", "DGV_Towary_" & _Column_Name, False))
            If w_Value.Trim = "" Then Exit Sub

            Dim Value() = w_Value.Split(",")
            w_Value = Value(2)

            ' An unknown column name makes Columns(...) return Nothing, which also ends in the
            ' Catch.
            _DGV.Columns(_Column_Name).Width = w_Value

        Catch ex As Exception
            oo()
        End Try

    End Sub

End Module
