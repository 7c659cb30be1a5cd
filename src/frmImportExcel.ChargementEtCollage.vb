Imports System.Windows.Forms.DataGridView

Partial Public Class frmImportExcel
    Inherits System.Windows.Forms.Form

#Region "Declarations"
    ' Cette réference defini l'annexe sur laquelle lancer l'importation des données
    ' dans la grille. C'est à la charge de la fenetre appelant de fixer cette réference.
    'Cette ligne sert au renommage des colonnes importées.
#End Region
#Region "Methodes"

    ''' <summary>
    ''' Copier les cellules sélectionnées de la grille dans le presse-papier
    ''' </summary>
    ''' <history>23/09/2010</history>
    Sub COPIER()
        ' GetClipboardContent returns Nothing when no cell is selected, and
        ' Clipboard.SetDataObject throws on Nothing. This method has no handler of its own, so the
        ' caller must catch.
        Dim _currentClipboardAsDataObject As DataObject

        ' Placement des données sélectionnées dans un objet qui sera copié dans le ClipBoard
        _currentClipboardAsDataObject = Me.dtgvImportFromExcel.GetClipboardContent()

        ' Placement des données déjà sélectionnées dans le CLIPBOARD
        Clipboard.SetDataObject(_currentClipboardAsDataObject)
    End Sub

    ''' <summary>
    ''' Coller les données d'excel dans une DataGrid sans prendre en compte
    ''' la premiere erreur de copy/colle de la case sélectionnée pour le collage
    ''' </summary>
    ''' <history>23/09/2010</history>
    Sub COLLER()
        'Déclaration d'un tableau de données pour le clipboard
        Dim str As String
        'Stockage du contenu du coller dans un tableau de chaîne de caractères
        Dim rowstr() As String
        Dim cellstr() As String
        ' Récupère le contenu du ClipBoard
        str = Clipboard.GetText()

        ' An empty clipboard, or one with no text, leaves the grid untouched.
        If str <> "" Then
            Dim arrclip() As Char = str.ToCharArray
            str = ""
            Dim i As Integer = 0
            ' Carriage returns are dropped so that Excel's CR LF line ends leave only the LF used
            ' to split rows. Without this, the last cell of each row would keep a trailing CR.
            While i <> arrclip.Length
                If arrclip(i) <> Microsoft.VisualBasic.vbCr Then
                    str = str & arrclip(i)
                End If
                i += 1
            End While
            'découpage des données en ligne, on se sert du caractère invisible généré par la touche entrer
            rowstr = str.Split(Microsoft.VisualBasic.vbLf)
            ' There is one grid row per LF-separated piece, including the empty piece after
            ' Excel's final line feed. Example: "a[TAB]b CR LF c[TAB]d CR LF" gives three pieces
            ' and three rows, the third empty. After the loop that empty last row is removed;
            ' text without a final line feed has no such row and keeps all of its rows. Rows
            ' already in the grid are kept up to this count.
            Me.dtgvImportFromExcel.RowCount = rowstr.Length

            'insertion dans la DataGridView
            'La premiere boucle sert à découper les lignes de données dans le tableau de données
            Dim rowcount As Integer = 0
            Dim columncount As Integer = 0
            Dim rocur As Integer = 0
            While rocur <> rowstr.Length
                ' La deuxieme ajoute une ligne de donnée dans la grille à chaque tour
                If rowcount < Me.dtgvImportFromExcel.RowCount AndAlso rowstr(rocur).Length > 0 Then
                    cellstr = rowstr(rocur).Split(Microsoft.VisualBasic.vbTab)
                    ' Columns only grow. A row wider than the grid adds columns, and narrower rows
                    ' leave the extra columns as they were.
                    If cellstr.Length > Me.dtgvImportFromExcel.ColumnCount Then
                        Me.dtgvImportFromExcel.ColumnCount = cellstr.Length
                    End If
                    'La troisieme boucle sert à séparer les données de chaque ligne au niveau horizontale
                    ' pour les indexer dans les colonnes
                    Dim cocur As Integer = 0

                    While cocur < cellstr.GetLength(0)
                        ' On rempli au fur et à mesure dans la line courante à partir de la première case sélectionnée
                        ' j'ajoute un changement de type en cours de route. Les données d'Excel sont over caractérisée
                        ' en chaine de caractères par le presse papier. Alors que la DGV est typée normalement.
                        If columncount + cocur < Me.dtgvImportFromExcel.ColumnCount Then 'Pour bloquer le débordement sur les colonnes 18/07/2010
                            ' Filling always starts at column 0 of row 0, whatever cell is
                            ' selected. Each text is converted to the column's ValueType. A text
                            ' that does not convert throws, which stops the paste with earlier
                            ' cells already filled, and the caller shows the message.
                            Me.dtgvImportFromExcel(columncount + cocur, rowcount).Value = Convert.ChangeType(cellstr(cocur), Me.dtgvImportFromExcel(columncount + cocur, rowcount).ValueType)
                        Else
                            Exit While
                        End If

                        cocur += 1
                    End While
                    rowcount += 1
                Else
                    ' The first empty piece ends the paste. Lines after a blank line are not
                    ' copied, and their rows keep whatever they held before.
                    Exit While
                End If
                rocur += 1
            End While
            'Correction du bug ref#00012
            If rowstr(rowstr.Length - 1) = "" Then Me.dtgvImportFromExcel.Rows.RemoveAt(Me.dtgvImportFromExcel.Rows.Count - 1)
        End If
    End Sub
#End Region

    Private Sub btnValider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            COLLER()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time the form gains focus, so frmPrincipal.ACTIVE_FORM follows whichever child
    ''' window is active.
    ''' </summary>
    Private Sub frmImportExcel_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Implémentation de la methode de partage de variables globales suivant 
        ' la technique de l'instance partagée.
        'Elle evite de devoir créer un system de variables globales.
        frmPrincipal.ACTIVE_FORM = Me
    End Sub

    ''' <summary>
    ''' ANNEXE is read only here, so the caller must set it before the form is shown. Changing it
    ''' later does not swap the menu.
    ''' </summary>
    Private Sub frmImportExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.MdiParent = frmPrincipal
            Me.Top = 0
            'Le bouton d'importation des VSP depuis un doc Excel ne pourra atteindre
            ' l'état d'Enabled que si les données sont chargées dans la grille de donnée.
            Me.btnImporterDonnées.Enabled = False
            'Ancrage du ContextMenuStrip associé aux données de Annexe 1 dans la DataGrid
            ' suivant l'annexe cible.
            Select Case ANNEXE
                ' A2 and A3 share one menu, as do A4, A5 and A6, and each case hides the items
                ' that belong to the other annexes. Any other value, Nothing included, gets the
                ' VSP menu.
                Case "A1"
                    Me.dtgvImportFromExcel.ContextMenuStrip = Me.CntxtMnuGrilleAnnexe1
                Case "A2" 'on ne fait disparaitre les cases inutiles dans le menu contextuel
                    Me.dtgvImportFromExcel.ContextMenuStrip = Me.CntxtMnuGrilleAnnexe23
                    Me.CntxtA203IntérêtsDesAutresCapitauxMobiliers.Visible = False
                    Me.CntxtA203IntérêtsDesComptesSpéciauxDépargne.Visible = False
                    Me.CntxtA203IntérêtsPayésAuxÉtabBancairesNonÉtablis.Visible = False
                Case "A3" 'on ne fait disparaitre les cases inutiles dans le menu contextuel
                    Me.dtgvImportFromExcel.ContextMenuStrip = Me.CntxtMnuGrilleAnnexe23
                    Me.CntxtA202Artistes5.Visible = False
                    Me.CntxtA202HONO5.Visible = False
                    Me.CntxtA202HonoBurExp2_5.Visible = False
                    Me.CntxtA202Jetons20.Visible = False
                    Me.CntxtA202Loyers15.Visible = False
                    Me.CntxtA202LoyersHotels5.Visible = False
                    Me.CntxtA202MntCommissions15.Visible = False
                    Me.CntxtA202MntCourtage15.Visible = False
                    Me.CntxtA202MntHonorires15.Visible = False
                    Me.CntxtA202MntRémunérationsActivitésNonCommerciales15.Visible = False
                    Me.CntxtA202PVImmob2_5.Visible = False
                    Me.CntxtA202Salaries15.Visible = False
                Case "A4" 'on ne fait disparaitre les cases inutiles dans le menu contextuel
                    Me.dtgvImportFromExcel.ContextMenuStrip = Me.CntxtMnuGrilleAnnexe456
                    Me.CntxtA405Marche1_5.Visible = False
                    Me.CntxtA405TVA050.Visible = False
                    Me.CntxtA405TVA100.Visible = False
                    Me.cntxtA406MontantRistournesCommerciales.Visible = False
                    Me.cntxtA406AssietteVtesForfait.Visible = False
                    Me.cntxtA406AvanceVentesForfait.Visible = False
                Case "A5"   'on ne fait disparaitre les cases inutiles dans le menu contextuel
                    Me.dtgvImportFromExcel.ContextMenuStrip = Me.CntxtMnuGrilleAnnexe456
                    Me.CntxtA404Jetons.Visible = False
                    Me.CntxtA404Loyers15.Visible = False
                    Me.CntxtA404MntCommissions15.Visible = False
                    Me.CntxtA404MntCourtage15.Visible = False
                    Me.CntxtA404MntHonorires15.Visible = False
                    Me.CntxtA404PlusValueActions1030.Visible = False
                    Me.CntxtA404PVImmob2_5.Visible = False
                    Me.CntxtA404RemunActNonCommer15.Visible = False
                    Me.CntxtA404TravauxConstruction.Visible = False
                    Me.CntxtA404TravauxContrôle.Visible = False
                    Me.CntxtA404TravauxMontage.Visible = False
                    Me.CntxtA404RevenusDesValeurs.Visible = False
                    Me.cntxtA406MontantRistournesCommerciales.Visible = False
                    Me.cntxtA406AssietteVtesForfait.Visible = False
                    Me.cntxtA406AvanceVentesForfait.Visible = False
                Case "A6"   'on ne fait disparaitre les cases inutiles dans le menu contextuel
                    Me.dtgvImportFromExcel.ContextMenuStrip = Me.CntxtMnuGrilleAnnexe456
                    Me.CntxtA404Jetons.Visible = False
                    Me.CntxtA404Loyers15.Visible = False
                    Me.CntxtA404MntCommissions15.Visible = False
                    Me.CntxtA404MntCourtage15.Visible = False
                    Me.CntxtA404MntHonorires15.Visible = False
                    Me.CntxtA404PlusValueActions1030.Visible = False
                    Me.CntxtA404PVImmob2_5.Visible = False
                    Me.CntxtA404RemunActNonCommer15.Visible = False
                    Me.CntxtA404TravauxConstruction.Visible = False
                    Me.CntxtA404TravauxContrôle.Visible = False
                    Me.CntxtA404TravauxMontage.Visible = False
                    Me.CntxtA404RevenusDesValeurs.Visible = False
                    Me.CntxtA405Marche1_5.Visible = False
                    Me.CntxtA405TVA050.Visible = False
                    Me.CntxtA405TVA100.Visible = False
                    Me.CntxtA400RetenueOpérée.Visible = False
                    Me.CntxtA400MontantNetServi.Visible = False
                Case Else
                    Me.dtgvImportFromExcel.ContextMenuStrip = Me.CntxtMnuGrilleVSP
            End Select
            'Amélioration du formatage de la grille ilargissement des colonnebs, changement
            ' de la couleur de fond des colonnes suivant l'état écriture / Lecture seule ou de calcul.
            Mise_En_forme_Grille.MISE_EN_FORME_GRILLEE(Me.dtgvImportFromExcel)

            'La grille accepter que l'on modifie la hauteur d'une cellule de l'entête
            Me.dtgvImportFromExcel.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing
            ' This is set after the size mode because under AutoSize the header height is computed
            ' and a value set here would not hold.
            Me.dtgvImportFromExcel.ColumnHeadersHeight = 50
            'On peut selectionner plusieurs cases a la fois.
            Me.dtgvImportFromExcel.MultiSelect = True
            'On peut modifier le contenu des cases.
            Me.dtgvImportFromExcel.ReadOnly = False
            'Mise en forme des boutons d'action
            MiseenFormeBouton.MSF_BUTT_DEFAULT(btnAnnuler)
            MiseenFormeBouton.MSF_BUTT_DEFAULT(btnFormatDonnées)
            MiseenFormeBouton.MSF_BUTT_DEFAULT(btnAuditerLIgnes)
            MiseenFormeBouton.MSF_BUTT_DEFAULT(btnColler)
            MiseenFormeBouton.MSF_BUTT_DEFAULT(btnImporterDonnées)
            'Highlight des boutons d'actions 
            AddHandler btnAnnuler.MouseMove, AddressOf MiseenFormeBouton.ALL_CONTROLS_MOUSE_MOVE
            ' Load runs once per form instance, so each highlight handler is attached once.
            ' Attaching them again elsewhere would run the highlight twice per event.
            AddHandler btnAnnuler.MouseLeave, AddressOf MiseenFormeBouton.ALL_CONTROLS_MOUSE_LEAVE
            AddHandler btnColler.MouseMove, AddressOf MiseenFormeBouton.ALL_CONTROLS_MOUSE_MOVE
            AddHandler btnColler.MouseLeave, AddressOf MiseenFormeBouton.ALL_CONTROLS_MOUSE_LEAVE
            AddHandler btnAuditerLIgnes.MouseMove, AddressOf MiseenFormeBouton.ALL_CONTROLS_MOUSE_MOVE
            AddHandler btnAuditerLIgnes.MouseLeave, AddressOf MiseenFormeBouton.ALL_CONTROLS_MOUSE_LEAVE
            AddHandler btnImporterDonnées.MouseMove, AddressOf MiseenFormeBouton.ALL_CONTROLS_MOUSE_MOVE
            AddHandler btnImporterDonnées.MouseLeave, AddressOf MiseenFormeBouton.ALL_CONTROLS_MOUSE_LEAVE
            AddHandler btnFormatDonnées.MouseMove, AddressOf MiseenFormeBouton.ALL_CONTROLS_MOUSE_MOVE
            AddHandler btnFormatDonnées.MouseLeave, AddressOf MiseenFormeBouton.ALL_CONTROLS_MOUSE_LEAVE
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtMnuColler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtMnuColler.Click, ToolStripMenuItem38.Click
        Try

            Me.COLLER()
            ' Pasting sets the Annuler caption, so the next click on that button clears the grid
            ' instead of closing the form.
            Me.btnAnnuler.Text = "&Annuler"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dtgvImportFromExcel_CellMouseEnter(ByVal sender As Object, ByVal location As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgvImportFromExcel.CellMouseEnter
        ' Keeps the last cell the pointer entered. Header cells give an index of -1.
        Me.mouseLocation = location
    End Sub

    Private Sub CntxtMnuVider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtMnuVider.Click, ToolStripMenuItem39.Click
        ' Columns are cleared too, so a later, narrower paste does not keep columns widened by an
        ' earlier one. The Annuler caption is left unchanged.
        Try
            ' Videage total du contenu de la grille
            Me.dtgvImportFromExcel.RowCount = 0
            Me.dtgvImportFromExcel.ColumnCount = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnColler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColler.Click

        Try
            Me.COLLER()
            ' Same caption switch as the context-menu paste.
            Me.btnAnnuler.Text = "&Annuler"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnAnnuler_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        Try
            ' The button caption doubles as state. A paste sets "&Annuler", the first click then
            ' empties the grid and switches to "&Quitter", and the next click closes. The
            ' comparison includes the mnemonic ampersand, so any other caption makes the click do
            ' nothing.
            If Me.btnAnnuler.Text = "&Quitter" Then
                Me.Close()
            ElseIf Me.btnAnnuler.Text = "&Annuler" Then
                Me.dtgvImportFromExcel.RowCount = 0
                Me.dtgvImportFromExcel.ColumnCount = 0
                Me.btnAnnuler.Text = "&Quitter"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtSupprimerSélection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtSupprimerSélection.Click
        Dim msgReturn As Int32
        Try
            ' Only whole-row selection counts. Cells selected without their row leave SelectedRows
            ' empty, so no question is asked and nothing is removed.
            If Me.dtgvImportFromExcel.SelectedRows.Count > 0 Then
                msgReturn = MsgBox("Vous êtes sur le point de supprimer toute la sélection. Vouolez-vous continuer?", MsgBoxStyle.YesNo)
                If msgReturn = vbYes Then
                    ' Rows are removed from the last selected one down, since each removal shrinks
                    ' SelectedRows and would shift the items not yet visited. Hidden rows stay
                    ' even when selected.
                    For li As Int32 = Me.dtgvImportFromExcel.SelectedRows.Count - 1 To 0 Step -1
                        If Me.dtgvImportFromExcel.SelectedRows.Item(li).Visible = True Then
                            Me.dtgvImportFromExcel.Rows.RemoveAt(Me.dtgvImportFromExcel.SelectedRows.Item(li).Index)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
