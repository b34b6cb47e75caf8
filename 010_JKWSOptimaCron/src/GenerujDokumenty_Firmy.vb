Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports JK_Bibliotekax_4

Partial Public Module GenerujDokumenty
    ''' <summary>
    ''' Accepts a trimmed, non-empty run of letters, digits or underscores. Nothing, empty text,
    ''' spaces, quotes and punctuation fail. Callers run this check before the name is pasted into
    ''' SQL and file paths.
    ''' </summary>
    Private Function Nazwa_Bazy_Poprawna(ByVal _Nazwa As String) As Boolean
        Return _Nazwa IsNot Nothing AndAlso Regex.IsMatch(_Nazwa.Trim, "^\w+$")
    End Function

    ''' <summary>
    ''' Restores the template backup _NazaBazyWzoru as database CDN_&lt;name&gt; and renames its
    ''' logical files. It then registers the database in Optima as an active company on _Serwer. A
    ''' name already present in CDN.Bazy stops it before any restore.
    ''' </summary>
    Public Function JK_dodaj_firme(ByVal _NazaBazy As String, ByVal _NazaBazyWzoru As String, ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        Dim _Odp_Logowanie As String = Logowanie_Do_Optimy(_Funkcja_Wolajaca, _KEY)
        If _Odp_Logowanie = _Odp_OK Then
            Try
                If Not Nazwa_Bazy_Poprawna(_NazaBazy) Then
                    Wylogowanie_Z_Optimy()
                    Return Return_Blad("Niepoprawna nazwa bazy: " & _NazaBazy)
                End If
                ' Trimmed only after validation, so the lookup and all the SQL below use the same
                ' text.
                _NazaBazy = _NazaBazy.Trim
                Dim _DT_Bazy As DataTable = Tabela_Select("*", "CDN.Bazy", "Baz_Nazwa='" & _NazaBazy & "'", "", True, 0)
                If _DT_Bazy.Rows.Count = 0 Then
                    ' Opens a direct SQL connection with the module's server settings, using
                    ' Windows authentication or the stored user and password, separate from the
                    ' Optima session.
                    Dim strCon_CDN As String = "Data Source=" & _Serwer & ";" & "Initial Catalog=" & _Serwer_Baza & ";" & IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString()
                    Using cnJK As SqlConnection = New SqlConnection(strCon_CDN)
                    cnJK.Open()
                    Dim cmJK As SqlCommand = New SqlCommand
                    cmJK.Connection = cnJK
                    ' 1500 seconds, because restoring a large backup can take many minutes.
                    cmJK.CommandTimeout = 1500
                    cmJK.CommandType = CommandType.Text

                    Dim _strSQL As String
                    _strSQL = "USE master" & vbCrLf
                    _strSQL = _strSQL & "SET NOCOUNT ON " & vbCrLf
                    _strSQL = _strSQL & "DECLARE @DBName varchar(50) " & vbCrLf
                    _strSQL = _strSQL & "DECLARE @spidstr varchar(8000) " & vbCrLf
                    _strSQL = _strSQL & "DECLARE @ConnKilled smallint " & vbCrLf
                    _strSQL = _strSQL & "SET @ConnKilled=0 " & vbCrLf
                    _strSQL = _strSQL & "SET @spidstr = '' " & vbCrLf
                    _strSQL = _strSQL & "Set @DBName = '" & _NazaBazy & "' " & vbCrLf
                    ' Builds 'kill <spid>; ' for each connection to a database with the target
                    ' name, so open connections do not block the restore. @spidstr starts as '',
                    ' so coalesce never applies.
                    _strSQL = _strSQL & "SELECT @spidstr=coalesce(@spidstr,',' )+'kill '+convert(varchar, spid)+ '; ' FROM master..sysprocesses WHERE dbid=db_id(@DBName) " & vbCrLf
                    _strSQL = _strSQL & "IF LEN(@spidstr) > 0 " & vbCrLf
                    _strSQL = _strSQL & "     BEGIN" & vbCrLf
                    _strSQL = _strSQL & "         EXEC (@spidstr)" & vbCrLf
                    _strSQL = _strSQL & "         SELECT @ConnKilled = COUNT(1) FROM master..sysprocesses WHERE dbid=db_id(@DBName) " & vbCrLf
                    _strSQL = _strSQL & "     End" & vbCrLf
                    _strSQL = _strSQL & "" & vbCrLf
                    ' Shaped like the RESTORE FILELISTONLY result set so that INSERT ... EXEC can
                    ' capture it. The columns must match what the server returns.
                    _strSQL = _strSQL & "declare @fileListTable table" & vbCrLf
                    _strSQL = _strSQL & "(" & vbCrLf
                    _strSQL = _strSQL & "LogicalName          nvarchar(128)," & vbCrLf
                    _strSQL = _strSQL & "PhysicalName         nvarchar(260)," & vbCrLf
                    _strSQL = _strSQL & "[Type]               char(1)," & vbCrLf
                    _strSQL = _strSQL & "FileGroupName        nvarchar(128)," & vbCrLf
                    _strSQL = _strSQL & "Size                 numeric(20,0)," & vbCrLf
                    _strSQL = _strSQL & "MaxSize              numeric(20,0)," & vbCrLf
                    _strSQL = _strSQL & "FileID               bigint," & vbCrLf
                    _strSQL = _strSQL & "CreateLSN            numeric(25,0)," & vbCrLf
                    _strSQL = _strSQL & "DropLSN              numeric(25,0)," & vbCrLf
                    _strSQL = _strSQL & "UniqueID             uniqueidentifier," & vbCrLf
                    _strSQL = _strSQL & "ReadOnlyLSN          numeric(25,0)," & vbCrLf
                    _strSQL = _strSQL & "ReadWriteLSN         numeric(25,0)," & vbCrLf
                    _strSQL = _strSQL & "BackupSizeInBytes    bigint," & vbCrLf
                    _strSQL = _strSQL & "SourceBlockSize      int," & vbCrLf
                    _strSQL = _strSQL & "FileGroupID          int," & vbCrLf
                    _strSQL = _strSQL & "LogGroupGUID         uniqueidentifier," & vbCrLf
                    _strSQL = _strSQL & "DifferentialBaseLSN  numeric(25,0)," & vbCrLf
                    _strSQL = _strSQL & "DifferentialBaseGUID uniqueidentifier," & vbCrLf
                    _strSQL = _strSQL & "IsReadOnl            bit," & vbCrLf
                    _strSQL = _strSQL & "IsPresent            bit," & vbCrLf
                    _strSQL = _strSQL & "TDEThumbprint        varbinary(32) -- remove this column if using SQL 2005" & vbCrLf
                    _strSQL = _strSQL & ")" & vbCrLf
                    ' Apostrophes in the template name are quadrupled here because the path is a
                    ' literal inside the exec literal, which means two levels of quoting. In the
                    ' RESTORE below they are only doubled.
                    _strSQL = _strSQL & "insert into @fileListTable exec('restore filelistonly from disk = ''" & JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Scieżka do wzorów baz Optimy", False).ToString.Trim, "\") & Replace(_NazaBazyWzoru.Trim, "'", "''''") & ".bac''')" & vbCrLf
                    _strSQL = _strSQL & "declare @logicalName1 nvarchar(128)" & vbCrLf
                    _strSQL = _strSQL & "declare @logicalName2 nvarchar(128)" & vbCrLf
                    ' These are the logical names of the data (D) and log (L) files, which MOVE
                    ' needs.
                    _strSQL = _strSQL & "select @logicalName1=LogicalName from @fileListTable where [Type]='D'" & vbCrLf
                    _strSQL = _strSQL & "select @logicalName2=LogicalName from @fileListTable where [Type]='L'" & vbCrLf
                    ' Moves the files into the Optima databases folder as CDN_<name>.mdf and
                    ' CDN_<name>.ldf, instead of the paths recorded in the backup.
                    _strSQL = _strSQL & "RESTORE DATABASE CDN_" & _NazaBazy & " FROM DISK = '" & JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Scieżka do wzorów baz Optimy", False).ToString.Trim, "\") & Replace(_NazaBazyWzoru.Trim, "'", "''") & ".bac' WITH FILE = 1 , Move @logicalName1 To '" & JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Scieżka do baz Optimy", False).ToString.Trim, "\") & "CDN_" & _NazaBazy & ".mdf', Move @logicalName2 To '" & JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Scieżka do baz Optimy", False).ToString.Trim, "\") & "CDN_" & _NazaBazy & ".ldf'" & vbCrLf
                    ' The last statement returns one row holding both logical names, which is read
                    ' into tabWyn below.
                    _strSQL = _strSQL & "select @logicalName1,@logicalName2 " & vbCrLf

                    cmJK.CommandText = _strSQL
                    Dim readerLSW As SqlDataReader = cmJK.ExecuteReader()
                    Dim tabWyn As New DataTable
                    tabWyn.Load(readerLSW)
                    ' Renames the logical files, so Firma1 gets CDN_Firma1 and CDN_Firma1_log.
                    _strSQL = "ALTER DATABASE CDN_" & _NazaBazy & " MODIFY FILE (NAME= '" & tabWyn.Rows(0)(0) & "', NEWNAME=N'" & "CDN_" & _NazaBazy & "')" & vbCrLf
                    _strSQL = _strSQL & "ALTER DATABASE " & "CDN_" & _NazaBazy & " MODIFY FILE (NAME= '" & tabWyn.Rows(0)(1) & "' , NEWNAME=N'" & "CDN_" & _NazaBazy & "_log')" & vbCrLf
                    cmJK.CommandText = _strSQL
                    cmJK.ExecuteNonQuery()
                    cnJK.Close()
                    End Using


                    ' This local Sesja hides the module-level one. It is a fresh session from the
                    ' current Login, used to register the restored database.
                    Dim Sesja = Login.CreateSession
                    Dim app As CDNBase.ApplicationClass = Sesja.CreateObject("CDNBase.Application")
                    Dim fm = app.RegisterFirm(_NazaBazy)
                    ' Saved after RegisterFirm, and again after Server and Active are set on the
                    ' same object through IFirm.
                    Sesja.Save()
                    Dim fdst As CDNBase.IFirm = fm
                    fdst.Server = _Serwer
                    fdst.Active = 1
                    Sesja.Save()

                    Wylogowanie_Z_Optimy()
                    Return Return_OK()
                Else
                    Wylogowanie_Z_Optimy()
                    Return Return_Blad("Baza o nazwie: " & _NazaBazy & " już istnieje!")
                End If
            Catch ex As Exception
                Wylogowanie_Z_Optimy()
                Return Return_Blad(ex.Message)
            End Try
        Else
            ' Logging out after a failed login is harmless because Wylogowanie_Z_Optimy swallows
            ' its own errors.
            Wylogowanie_Z_Optimy()
            Return _Odp_Logowanie
        End If
    End Function

    ''' <summary>
    ''' Without an Optima login, backs up CDN_&lt;name&gt; to the copies folder as
    ''' &lt;name&gt;_yyyyMMdd_HHmmss.bac. The stamp, precise to the second, keeps copies apart. The
    ''' name must be listed in CDN.Bazy.
    ''' </summary>
    Public Function JK_wykonaj_kopie_firmy(ByVal _NazaBazy As String)
        Try
            If Not Nazwa_Bazy_Poprawna(_NazaBazy) Then
                Return Return_Blad("Niepoprawna nazwa bazy: " & _NazaBazy)
            End If
            _NazaBazy = _NazaBazy.Trim
            Dim _DT_Bazy As DataTable = Tabela_Select("*", "CDN.Bazy", "Baz_Nazwa='" & _NazaBazy & "'", "", True, 0)
            If _DT_Bazy.Rows.Count <> 0 Then
                Dim nazwa_poln As String = "BACKUP DATABASE CDN_" & _NazaBazy.Trim & " TO DISK = '" & JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Scieżka do kopii baz Optimy", False).ToString.Trim, "\") & _NazaBazy.Trim & "_" & Format(Now, "yyyyMMdd_HHmmss") & ".bac'"
                Tabela_WykonajPolecenie(nazwa_poln, True, 0)
                Return Return_OK()
            Else
                Return Return_Blad("Baza o nazwie: " & _NazaBazy & " NIE istnieje!")
            End If
        Catch ex As Exception
            Return Return_Blad(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Restores CDN_&lt;name&gt; over itself from &lt;_NazaBazyWzoru&gt;.bac in the copies folder,
    ''' the folder JK_wykonaj_kopie_firmy writes to. No Optima login is needed, but the name must be
    ''' listed in CDN.Bazy.
    ''' </summary>
    Public Function JK_przywroc_kopie_firmy(ByVal _NazaBazy As String, ByVal _NazaBazyWzoru As String) As String
        Try
            If Not Nazwa_Bazy_Poprawna(_NazaBazy) Then
                Return Return_Blad("Niepoprawna nazwa bazy: " & _NazaBazy)
            End If
            _NazaBazy = _NazaBazy.Trim
            Dim _DT_Bazy As DataTable = Tabela_Select("*", "CDN.Bazy", "Baz_Nazwa='" & _NazaBazy & "'", "", True, 0)
            If _DT_Bazy.Rows.Count <> 0 Then
                Dim strCon_CDN As String = "Data Source=" & _Serwer & ";" & "Initial Catalog=" & _Serwer_Baza & ";" & IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString()
                Using cnCC As SqlConnection = New SqlConnection(strCon_CDN)
                cnCC.Open()
                Dim cmCC As SqlCommand = New SqlCommand
                cmCC.Connection = cnCC
                cmCC.CommandTimeout = 1500
                cmCC.CommandType = CommandType.Text
                Dim _strSQL As String
                'skrypt ubijający sieroty --------------------------------------------------------------------------
                _strSQL = "USE master" & vbCrLf
                _strSQL = _strSQL & "SET NOCOUNT ON " & vbCrLf

                ' ROLLBACK IMMEDIATE disconnects other users and rolls back their transactions,
                ' because RESTORE cannot replace a database that is in use.
                _strSQL = _strSQL & "Alter Database [CDN_" & _NazaBazy & "]  " & vbCrLf
                _strSQL = _strSQL & "SET SINGLE_USER With ROLLBACK IMMEDIATE " & vbCrLf

                _strSQL = _strSQL & "RESTORE DATABASE CDN_" & _NazaBazy & " FROM DISK = '" & JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Scieżka do kopii baz Optimy", False).ToString.Trim, "\") & Replace(_NazaBazyWzoru.Trim, "'", "''") & ".bac' WITH FILE = 1" & vbCrLf

                cmCC.CommandText = _strSQL
                Try
                    cmCC.ExecuteNonQuery()
                Catch
                    ' A failing reset must not hide the restore's own error.
                    Try
                        ' Returns the database to multi-user mode after a failed restore.
                        cmCC.CommandText = "USE master" & vbCrLf & "ALTER DATABASE [CDN_" & _NazaBazy & "] SET MULTI_USER" & vbCrLf
                        cmCC.ExecuteNonQuery()
                    Catch
                    End Try
                    Throw
                End Try
                cnCC.Close()
                ' Returning inside Using still disposes the connection.
                Return Return_OK()
                End Using
            Else
                Return Return_Blad("Baza o nazwie: " & _NazaBazy & " NIE istnieje!")
            End If
        Catch ex As Exception
            Return Return_Blad(ex.Message)
        End Try
    End Function
End Module
