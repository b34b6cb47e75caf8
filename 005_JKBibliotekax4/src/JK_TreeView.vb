' Builds and updates a WinForms TreeView of status messages, where each node's Name holds its
' integer ID so that nodes can be found again with Nodes.Find. JK_TreeView_Dodaj_TreeNode creates
' a node, styles it through JK_TreeView_UstawNode, hangs it under its parent and records the new
' node's current, parent and top IDs in module fields. JK_TreeView_Zmien restyles an existing node
' and, when SQL is on, writes the change to dbo.JK_StatusTree. JK_TreeView_Wczytaj_From_DataTable
' rebuilds a whole tree from rows of that table, and Tabeal_Satus_Tree adds the table and its
' columns when they are missing.
Imports System.Windows.Forms

Public Module JK_TreeView

    ''' <summary>
    ''' Shared image list whose images are looked up by key names equal to the _TN_Image member
    ''' names, so every image a node may show must be added under that exact key.
    ''' </summary>
    Public JK_StatusTree_ImageList As New ImageList
    ''' <summary>
    ''' ID of the node most recently added, or of the one last changed when SQL is on; -1 until the
    ''' first call. Dodaj reads it when _Czy_do_Current is True.
    ''' </summary>
    Public JK_StatusTree_Current_ID As Integer = -1
    ''' <summary>
    ''' Updated only when a node is added with parent ID -1, not when a node falls back to top level
    ''' because its parent was not found.
    ''' </summary>
    Public JK_StatusTree_Current_TOP_ID As Integer = -1

#Region "TreeView Functions (+ daniej Tabele Satus Tree- gdy nie ma)"
    Public Enum _TN_Status
        Normalny
        Blad
        Ostrzezenie
    End Enum
    Public Enum _TN_Poziom
        Top_of_Top 'Current node- na głównym poziomie
        Specific_Node 'Specific node- inny niż powyższe, > 0
        Top_of_current 'Top level- dla current node
        Parent_of_current 'Parent node b/p
        Current_Node 'Current 
    End Enum
#Region "JK_TreeView_Dodaj_TreeNode"
    ''' <summary>
    ''' These three are rewritten after every add, e.g. adding ID 5 under 2, which sits under 1,
    ''' gives 1, 2 and 5.
    ''' </summary>
    Public _Top_of_current As Integer = -1
    Public _Parent_of_current As Integer = -1
    Public _Current_Node As Integer = -1
    ''' <summary>
    ''' Returns the new node. The node is styled before it is attached, so it appears already
    ''' coloured and with its icon.
    ''' </summary>
    Public Function JK_TreeView_Dodaj_TreeNode(_Czy_do_Current As Boolean,
                                               ByRef _TreeView As TreeView,
                                               _TreeNode_Parent_ID As Integer,
                                               _TreeNode_ID As Integer,
                                               _Tekst As String,
                                               _Status As _TN_Status,
                                               _Kolor As _Tlo,
                                               _Ikona As _TN_Image
                          ) As System.Windows.Forms.TreeNode
        JK_Czy_Demo_DLL("JK_TreeView_Dodaj")

        Dim _pom_node As New System.Windows.Forms.TreeNode

        ' The ID is stored as text in Name; later lookups and the CInt calls below depend on it
        ' holding a whole number.
        _pom_node.Name = _TreeNode_ID.ToString
        JK_TreeView_UstawNode(_pom_node, _Kolor, _Ikona, _Tekst)

        If _TreeNode_Parent_ID = -1 Then 'Top level
            _TreeView.Nodes.Add(_pom_node)
            JK_StatusTree_Current_TOP_ID = _TreeNode_ID
        Else
            ' Find searches all levels, and FirstOrDefault takes the first match when several
            ' nodes share an ID. With _Czy_do_Current True the given parent ID is ignored and the
            ' node goes under the current node, so calls 10, 11 and 12 in a row nest 12 under 11
            ' under 10.
            Dim _node As TreeNode = System.Linq.Enumerable.FirstOrDefault(_TreeView.Nodes.Find(IIf(_Czy_do_Current, JK_StatusTree_Current_ID.ToString, _TreeNode_Parent_ID.ToString), True))

            If Not IsNothing(_node) Then
                _node.Nodes.Add(_pom_node)
            Else
                ' A parent that is not found does not stop the add: the node goes to top level
                ' instead.
                _TreeView.Nodes.Add(_pom_node)
            End If
        End If
        ' Set only after attaching, so the parent lookup above still sees the previous current
        ' node.
        JK_StatusTree_Current_ID = _TreeNode_ID

        Dim _node_Top As System.Windows.Forms.TreeNode = _pom_node
        ' Walks Parent links up to the root, whose Name becomes _Top_of_current; a top-level node
        ' is its own top.
        While 1 = 1
            If IsNothing(_node_Top.Parent) Then Exit While
            _node_Top = _node_Top.Parent
        End While
        _Top_of_current = CInt(_node_Top.Name)

        If Not IsNothing(_pom_node.Parent) Then
            _Parent_of_current = CInt(_pom_node.Parent.Name)
        Else
            _Parent_of_current = -1
        End If

        _Current_Node = CInt(_pom_node.Name)

        Return _pom_node 'zwraca aktualny node
    End Function
#End Region

#Region "JK_TreeView_Zmien"
    Public Sub JK_TreeView_Zmien(ByRef _TreeView As TreeView,
                                 _TreeNode_ID As Integer,
                                 _Status As _TN_Status,
                                 Optional ByVal _Kolor As _Tlo = _Tlo.Bialy,
                                 Optional ByVal _Ikona As _TN_Image = _TN_Image.Puste,
                                 Optional _Tekst As String = Nothing
                                )
        JK_Czy_Demo_DLL("JK_TreeView_Zmien")

        Dim _node As System.Windows.Forms.TreeNode
        _node = System.Linq.Enumerable.FirstOrDefault(_TreeView.Nodes.Find(_TreeNode_ID.ToString, True))
        If IsNothing(_node) Then
            Exit Sub
        End If

        ' Keeps the warning icon once a node shows it, whatever icon the caller asks for. The
        ' check compares the node's image list index with the enum value, so it holds only while
        ' the list order matches _TN_Image.
        If _node.ImageIndex = _TN_Image.Uwaga And _Ikona <> _TN_Image.Uwaga Then '---------nie zmieniaj ikony (uwaga) z błędu/ostrzeżenia
            _Ikona = _TN_Image.Uwaga
        End If

        ' On the status form, the radio buttons filter what is redrawn: all changes, only orange
        ' ones, or only red ones. A filtered-out change leaves the node as it is, but the database
        ' update below still runs.
        If TypeOf _TreeView.TopLevelControl Is JK_Form_StatusTree Then
            Dim _form As JK_Form_StatusTree = _TreeView.TopLevelControl
            If (_form.RB_Ostrzezenia.Checked And _Kolor = _Tlo.Pomaranczowy) Or (_form.RB_Bledy.Checked And _Kolor = _Tlo.Czerwony) Or _form.RB_Wszystko.Checked Then
                JK_TreeView_UstawNode(_node, _Kolor, _Ikona, _Tekst)
            End If
        Else
            JK_TreeView_UstawNode(_node, _Kolor, _Ikona, _Tekst)
        End If

        If _Czy_Jest_SQL Then
            ' Only in this branch does the changed node become current, so a later Dodaj with
            ' _Czy_do_Current True attaches under it.
            JK_StatusTree_Current_ID = _TreeNode_ID
            ' Updates the row for this node, application and computer name. It stamps the time,
            ' doubles single quotes in the message, stores the colour's numeric value as the
            ' status and stores the icon member name. The message is left unchanged when _Tekst is
            ' Nothing.
            Tabela_WykonajPolecenie("update dbo.JK_StatusTree " &
                                    "set StatusTree_Godzina = '" & Format(Now, "HH:mm:ss") & "'" &
                                    IIf(Not IsNothing(_Tekst), " , StatusTree_Komunikat = '" & Replace(_Tekst, "'", "''") & "'", "") &
                                    " , StatusTree_Status = " & _Kolor &
                                    IIf(Not IsNothing(_Ikona), " , StatusTree_Ikona = '" & _Ikona.ToString & "'", "") &
                                    " where StatusTree_ID = " & _TreeNode_ID &
                                    " and StatusTree_Aplikacja = '" & My.Application.Info.AssemblyName.Trim & "'" &
                                    " and StatusTree_Stanowisko = '" & My.Computer.Name.Trim & "'" _
                                 , False, 0)
        Else
            System.Diagnostics.Debug.WriteLine("Form_StatusTree_Dodaj_Opis_wew (no SQL)")
        End If
    End Sub

    ''' <summary>
    ''' Shared by Dodaj and Zmien. A colour or icon not listed below leaves that property unchanged.
    ''' </summary>
    Private Sub JK_TreeView_UstawNode(ByRef pom_Node As System.Windows.Forms.TreeNode, Optional ByVal _Kolor As _Tlo = _Tlo.Bialy, Optional ByVal _Ikona As _TN_Image = _TN_Image.Puste, Optional _Tekst As String = Nothing)
        ' With Nothing, the existing text stays as it is. Otherwise the time is put in front, e.g.
        ' "Start" at 14:05:09 becomes "[14:05:09] Start".
        If Not IsNothing(_Tekst) Then
            pom_Node.Text = "[" + Format(Now, "HH:mm:ss") + "] " + _Tekst
        End If

        Select Case _Kolor
            Case _Tlo.Zielony
                pom_Node.BackColor = System.Drawing.Color.YellowGreen
            Case _Tlo.Niebieski
                pom_Node.BackColor = System.Drawing.Color.LightBlue
            Case _Tlo.Rozowy
                pom_Node.BackColor = System.Drawing.Color.Plum
            Case _Tlo.Szary
                pom_Node.BackColor = System.Drawing.Color.LightGray
            Case _Tlo.Czerwony
                pom_Node.BackColor = System.Drawing.Color.OrangeRed
            Case _Tlo.Pomaranczowy
                pom_Node.BackColor = System.Drawing.Color.Orange
            Case _Tlo.Bialy
                pom_Node.BackColor = System.Drawing.Color.White
        End Select

        If Not IsNothing(_Ikona) Then
            Select Case _Ikona
                Case _TN_Image.Drukowanie
                    ' ImageIndex and SelectedImageIndex get the same index so the icon does not
                    ' change when the node is selected. IndexOfKey gives -1 if the key is absent
                    ' from the list.
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Drukowanie")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Drukowanie")
                Case _TN_Image.Dzwonek
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Dzwonek")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Dzwonek")
                Case _TN_Image.Flaga_Czerwona
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Flaga_Czerwona")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Flaga_Czerwona")
                Case _TN_Image.Flaga_Zielona
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Flaga_Zielona")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Flaga_Zielona")
                Case _TN_Image.Klodka
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Klodka")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Klodka")
                Case _TN_Image.Klucze
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Klucze")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Klucze")
                Case _TN_Image.Koperta
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Koperta")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Koperta")
                Case _TN_Image.Kosz
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Kosz")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Kosz")
                Case _TN_Image.Lupa
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Lupa")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Lupa")
                Case _TN_Image.Meta_Czerwona
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Meta_Czerwona")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Meta_Czerwona")
                Case _TN_Image.Meta_Zielona
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Meta_Zielona")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Meta_Zielona")
                Case _TN_Image.OK
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("OK")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("OK")
                Case _TN_Image.Piorun
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Piorun")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Piorun")
                Case _TN_Image.Plus
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Plus")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Plus")
                Case _TN_Image.Pytanie
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Pytanie")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Pytanie")
                Case _TN_Image.Stopy1
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Stopy1")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Stopy1")
                Case _TN_Image.Stopy2
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Stopy2")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Stopy2")
                Case _TN_Image.Uwaga
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Uwaga")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Uwaga")
                Case _TN_Image.Zapisz
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Zapisz")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Zapisz")
                Case _TN_Image.Informacja
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Informacja")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Informacja")
                Case _TN_Image.Puste
                    pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Puste")
                    pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Puste")
            End Select
        Else
            pom_Node.ImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Puste")
            pom_Node.SelectedImageIndex = JK_StatusTree_ImageList.Images.IndexOfKey("Puste")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Rows are added in table order with their own parent IDs, so a parent row must come before
    ''' its children. Otherwise the child lands at top level, as in Dodaj. A parent ID of -1 marks a
    ''' root row.
    ''' </summary>
    Public Function JK_TreeView_Wczytaj_From_DataTable(ByRef _TreeView As TreeView, _Tab As DataTable,
                                                       Optional ByVal _pole_Parent_ID As String = "StatusTree_ParentID",
                                                       Optional ByVal _pole_ID As String = "StatusTree_ID",
                                                       Optional ByVal _pole_Tekst As String = "StatusTree_Komunikat",
                                                       Optional ByVal _pole_Status As String = "StatusTree_Status",
                                                       Optional ByVal _pole_Godzina As String = "StatusTree_Godzina",
                                                       Optional ByVal _pole_Ikona As String = "StatusTree_Ikona",
                                                       Optional ByVal _pole_Kolor As String = "StatusTree_Kolor"
                                                      ) As Integer
        JK_Czy_Demo_DLL("JK_TreeView_Wczytaj")

        ' BeginUpdate and EndUpdate sit around the loop, and the Finally ensures drawing resumes
        ' even when a row throws partway, for example a DBNull ID that cannot convert to Integer.
        _TreeView.BeginUpdate()
        Dim _Root_ID As Integer = 0
        Try
        ' Clears the tree first, so loading the same table twice does not duplicate nodes.
        _TreeView.Nodes.Clear()
        Dim _Ikona As Object
        For Each _dr As DataRow In _Tab.Rows
            ' Turns the icon name stored by Zmien back into the enum; any other value, including
            ' an empty one, becomes Puste.
            Select Case _dr.Item(_pole_Ikona)
                Case "Drukowanie"
                    _Ikona = _TN_Image.Drukowanie
                Case "Dzwonek"
                    _Ikona = _TN_Image.Dzwonek
                Case "Flaga_Czerwona"
                    _Ikona = _TN_Image.Flaga_Czerwona
                Case "Flaga_Zielona"
                    _Ikona = _TN_Image.Flaga_Zielona
                Case "Klodka"
                    _Ikona = _TN_Image.Klodka
                Case "Klucze"
                    _Ikona = _TN_Image.Klucze
                Case "Koperta"
                    _Ikona = _TN_Image.Koperta
                Case "Kosz"
                    _Ikona = _TN_Image.Kosz
                Case "Lupa"
                    _Ikona = _TN_Image.Lupa
                Case "Meta_Czerwona"
                    _Ikona = _TN_Image.Meta_Czerwona
                Case "Meta_Zielona"
                    _Ikona = _TN_Image.Meta_Zielona
                Case "OK"
                    _Ikona = _TN_Image.OK
                Case "Piorun"
                    _Ikona = _TN_Image.Piorun
                Case "Plus"
                    _Ikona = _TN_Image.Plus
                Case "Pytanie"
                    _Ikona = _TN_Image.Pytanie
                Case "Stopy1"
                    _Ikona = _TN_Image.Stopy1
                Case "Stopy2"
                    _Ikona = _TN_Image.Stopy2
                Case "Uwaga"
                    _Ikona = _TN_Image.Uwaga
                Case "Zapisz"
                    _Ikona = _TN_Image.Zapisz
                Case "Puste"
                    _Ikona = _TN_Image.Puste
                Case "Informacja"
                    _Ikona = _TN_Image.Informacja
                Case Else
                    _Ikona = _TN_Image.Puste
            End Select

            ' False makes each row use its own parent ID rather than the current node. The status
            ' column is passed both as the status and as the background colour, matching Zmien,
            ' which saves the colour into StatusTree_Status.
            JK_TreeView_Dodaj_TreeNode(False, _TreeView,
                                       _dr.Item(_pole_Parent_ID),
                                       _dr.Item(_pole_ID),
                                       _dr.Item(_pole_Tekst),
                                       _dr.Item(_pole_Status),
                                       _dr.Item(_pole_Status),
                                       _Ikona
                                       )
        Next
        Finally
        _TreeView.EndUpdate()
        End Try
        Return _Root_ID 'zwraca Root_ID
    End Function

    Public Sub Tabeal_Satus_Tree()
        ' When the table step reports Blad_Dodawania nothing more is done. Any other result goes
        ' on to add each missing column that Zmien writes and that the defaults of Wczytaj read.
        Select Case Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_StatusTree", "StatusTree_ID")
            Case Tabela_Dodaj_Jak_Nie_Ma_wynik.Blad_Dodawania
            Case Else
                Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_StatusTree", "StatusTree_Aplikacja", "[nvarchar](50)", False, "")
                Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_StatusTree", "StatusTree_Stanowisko", "[nvarchar](250)", False, "")
                Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_StatusTree", "StatusTree_ParentID", "[int]", False, "")
                Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_StatusTree", "StatusTree_Godzina", "[datetime]", False, "")
                Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_StatusTree", "StatusTree_Komunikat", "[nvarchar](max)", False, "")
                Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_StatusTree", "StatusTree_Status", "[int]", False, "")
                Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_StatusTree", "StatusTree_Ikona", "[nvarchar](50)", False, "")
                Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "JK_StatusTree", "StatusTree_Kolor", "[int]", False, "")
        End Select
    End Sub

#End Region

End Module
