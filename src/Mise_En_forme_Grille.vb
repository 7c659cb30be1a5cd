''' <summary>
''' Présentation commune des grilles du programme et réglage de leurs colonnes.
''' </summary>
Module Mise_En_forme_Grille

    ''' <summary>Polices, en-têtes et couleur des lignes alternées ; le comportement de la grille ne change pas.</summary>
    Sub MISE_EN_FORME_GRILLEE(ByVal GRILLE As DataGridView)
        With GRILLE
            .Font = New Font("Tahoma", 8.25)
            .DefaultCellStyle.Font = .Font
            .BackgroundColor = Color.White
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With
    End Sub

    ''' <summary>
    ''' Visibilité, en-tête, largeur et lecture seule d'une colonne ; ALIGNEMENT vaut 1 (gauche,
    ''' textes), 2 (centre, codes et dates) ou 3 (droite, montants).
    ''' </summary>
    Sub GESTION_COLONNES(ByVal COLONNE As DataGridViewColumn, ByVal VISIBLE As Boolean, ByVal ENTETE As String, ByVal LARGEUR As Integer, ByVal LECTURE_SEULE As Boolean, ByVal ALIGNEMENT As Integer)
        COLONNE.Visible = VISIBLE
        COLONNE.HeaderText = ENTETE
        COLONNE.Width = LARGEUR
        COLONNE.ReadOnly = LECTURE_SEULE
        Select Case ALIGNEMENT
            Case 1
                COLONNE.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Case 2
                COLONNE.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Case 3
                COLONNE.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End Select
    End Sub

End Module
