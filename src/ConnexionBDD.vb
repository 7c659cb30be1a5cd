Imports Mono.Data.Sqlite

''' <summary>
''' Accès à la base du dossier (fichier SQLite nommé par My.Settings.lblPathMDB) : lecture d'une
''' table filtrée dans un DataSet, ajout, modification et suppression de lignes.
''' </summary>
Module ConnexionBDD

    Private Function CONNEXION(ByVal PATH As String) As SqliteConnection
        Return New SqliteConnection("Data Source=" & PATH)
    End Function

    ''' <summary>
    ''' Clause WHERE des triplets (champ, opérateur, valeur) joints par AND ; un triplet sans champ
    ''' ne compte pas. Les valeurs passent en paramètres de CMD.
    ''' </summary>
    Private Function CONDITIONS(ByVal CMD As SqliteCommand, ByVal ParamArray TRIPLETS() As Object) As String
        Dim CLAUSES As New List(Of String)
        For i As Integer = 0 To TRIPLETS.Length - 1 Step 3
            If TRIPLETS(i) <> "" Then
                CLAUSES.Add("[" & TRIPLETS(i) & "] " & TRIPLETS(i + 1) & " @P" & i)
                CMD.Parameters.AddWithValue("@P" & i, TRIPLETS(i + 2))
            End If
        Next
        If CLAUSES.Count = 0 Then Return ""
        Return " WHERE " & String.Join(" AND ", CLAUSES)
    End Function

    ''' <summary>
    ''' DataSet contenant la table TABLE (sous ce nom), limitée par jusqu'à cinq conditions. Les deux
    ''' derniers triplets (X, Y, B) des appelants restent sans effet.
    ''' </summary>
    Function DTS(ByVal PATH As String, ByVal TABLE As String, _
                 Optional ByVal CHAMP1 As String = Nothing, Optional ByVal OPERATEUR1 As String = Nothing, Optional ByVal VALEUR1 As Object = Nothing, _
                 Optional ByVal CHAMP2 As String = Nothing, Optional ByVal OPERATEUR2 As String = Nothing, Optional ByVal VALEUR2 As Object = Nothing, _
                 Optional ByVal CHAMP3 As String = Nothing, Optional ByVal OPERATEUR3 As String = Nothing, Optional ByVal VALEUR3 As Object = Nothing, _
                 Optional ByVal CHAMP4 As String = Nothing, Optional ByVal OPERATEUR4 As String = Nothing, Optional ByVal VALEUR4 As Object = Nothing, _
                 Optional ByVal CHAMP5 As String = Nothing, Optional ByVal OPERATEUR5 As String = Nothing, Optional ByVal VALEUR5 As Object = Nothing, _
                 Optional ByVal X1 As Object = Nothing, Optional ByVal Y1 As Object = Nothing, Optional ByVal B1 As Boolean = False, _
                 Optional ByVal X2 As Object = Nothing, Optional ByVal Y2 As Object = Nothing, Optional ByVal B2 As Boolean = False) As DataSet
        Dim DS As New DataSet
        Using CNX As SqliteConnection = CONNEXION(PATH), CMD As New SqliteCommand("", CNX)
            CMD.CommandText = "SELECT * FROM [" & TABLE & "]" & CONDITIONS(CMD, CHAMP1, OPERATEUR1, VALEUR1, CHAMP2, OPERATEUR2, VALEUR2, _
                                                                      CHAMP3, OPERATEUR3, VALEUR3, CHAMP4, OPERATEUR4, VALEUR4, CHAMP5, OPERATEUR5, VALEUR5)
            Using DA As New SqliteDataAdapter(CMD)
                DA.Fill(DS, TABLE)
            End Using
        End Using
        Return DS
    End Function

    ''' <summary>Ajoute ROW (créée par DTB.NewRow) à DTB et l'écrit dans TABLE.</summary>
    Sub AJOUTER_ENREGISTREMENT_A_DATASET(ByVal ROW As DataRow, ByVal _DTS As DataSet, ByVal DTB As DataTable, ByVal PATH As String, ByVal TABLE As String)
        DTB.Rows.Add(ROW)
        ENREGISTRER(DTB, PATH, TABLE)
    End Sub

    ''' <summary>Écrit dans TABLE la ligne modifiée de DTB.</summary>
    Sub MODIFIER_ENREGISTREMENT_A_DATASET(ByVal ROW As DataRow, ByVal _DTS As DataSet, ByVal DTB As DataTable, ByVal PATH As String, ByVal TABLE As String)
        ENREGISTRER(DTB, PATH, TABLE)
    End Sub

    ' Les commandes d'écriture viennent de la clef primaire de la table.
    Private Sub ENREGISTRER(ByVal DTB As DataTable, ByVal PATH As String, ByVal TABLE As String)
        Using CNX As SqliteConnection = CONNEXION(PATH), DA As New SqliteDataAdapter("SELECT * FROM [" & TABLE & "]", CNX), CB As New SqliteCommandBuilder(DA)
            CB.ConflictOption = ConflictOption.OverwriteChanges
            DA.Update(DTB)
        End Using
    End Sub

    ''' <summary>Supprime de TABLE les lignes qui remplissent les conditions (comme pour DTS).</summary>
    Sub SUPPRIMER_ENREGISTREMENT_DE_DATASET(ByVal PATH As String, ByVal TABLE As String, _
                 Optional ByVal CHAMP1 As String = Nothing, Optional ByVal OPERATEUR1 As String = Nothing, Optional ByVal VALEUR1 As Object = Nothing, _
                 Optional ByVal CHAMP2 As String = Nothing, Optional ByVal OPERATEUR2 As String = Nothing, Optional ByVal VALEUR2 As Object = Nothing, _
                 Optional ByVal CHAMP3 As String = Nothing, Optional ByVal OPERATEUR3 As String = Nothing, Optional ByVal VALEUR3 As Object = Nothing, _
                 Optional ByVal CHAMP4 As String = Nothing, Optional ByVal OPERATEUR4 As String = Nothing, Optional ByVal VALEUR4 As Object = Nothing, _
                 Optional ByVal CHAMP5 As String = Nothing, Optional ByVal OPERATEUR5 As String = Nothing, Optional ByVal VALEUR5 As Object = Nothing, _
                 Optional ByVal X1 As Object = Nothing, Optional ByVal Y1 As Object = Nothing, Optional ByVal B1 As Boolean = False, _
                 Optional ByVal X2 As Object = Nothing, Optional ByVal Y2 As Object = Nothing, Optional ByVal B2 As Boolean = False)
        Using CNX As SqliteConnection = CONNEXION(PATH), CMD As New SqliteCommand("", CNX)
            CMD.CommandText = "DELETE FROM [" & TABLE & "]" & CONDITIONS(CMD, CHAMP1, OPERATEUR1, VALEUR1, CHAMP2, OPERATEUR2, VALEUR2, _
                                                                      CHAMP3, OPERATEUR3, VALEUR3, CHAMP4, OPERATEUR4, VALEUR4, CHAMP5, OPERATEUR5, VALEUR5)
            CNX.Open()
            CMD.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Crée la base PATH à partir de Schema.sql (livré à côté du programme) si elle n'existe pas.</summary>
    Sub CREER_BASE_SI_ABSENTE(ByVal PATH As String)
        If IO.File.Exists(PATH) Then Exit Sub
        Using CNX As SqliteConnection = CONNEXION(PATH), CMD As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")), CNX)
            CNX.Open()
            CMD.ExecuteNonQuery()
        End Using
    End Sub

End Module
