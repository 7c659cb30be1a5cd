' Manages the detail lines of one quarter of the "SUS" annex for the current file and exercise. On
' load it fills the grid from the details table, limits the invoice date to the quarter's months,
' runs the amount fields' Leave handlers and works out the next order number from the last stored
' line. TRIMESTRE_FRM must be set before the form loads, because it selects the rows and the date
' range. Cancel either quits or recomputes the order number. Closing the form also closes the
' import window that was opened for the same quarter.
Imports ZalneTra.ConnexionBDD
Partial Public Class frmSaisieTrimestre
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtBenefIdentifiant As System.Windows.Forms.TextBox
    Friend WithEvents cmbBenefTypeIdentifiant As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBenefRaison As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picBénéficiairesGood As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNumAutoris As System.Windows.Forms.TextBox
    Friend WithEvents txtMntDC As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cntxtMnuTextes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SélectionnerToutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CouperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkTestDateAutorisation As System.Windows.Forms.CheckBox
    '
    Public TRIMESTRE_FRM As String
    Public TYPE_IDENT As Integer
    ''' <summary>
    ''' Set to False on every load, alongside the error icon being shown.
    ''' </summary>
    Public IDENT_VALIDE As Boolean
    ''' <summary>
    ''' Dataset bound to the grid.
    ''' </summary>
    Public DTS04 As DataSet
    ''' <summary>
    ''' Separate dataset, read again each time the next order number is worked out.
    ''' </summary>
    Public DTS06 As DataSet
    ' NOM TABLE TRAVAIL
    Public MATABLE As String
    '
    Private Sub frmSaisieTrimestre_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The import window is closed along with this form, so it cannot outlive the quarter it
        ' writes into.
        FERMER_IMPORT_DU_TRIMESTRE()
    End Sub
    ' La fenêtre d'import ouverte depuis ce trimestre écrit dans ce trimestre : elle se ferme avec lui.
    Private Sub FERMER_IMPORT_DU_TRIMESTRE()
        ' Matches on ANNEXE equal to this form's quarter code, such as "T2". If no open import
        ' window matches, nothing is closed.
        Dim IMPORT As frmImportExcel = Application.OpenForms.OfType(Of frmImportExcel).FirstOrDefault(Function(f) f.ANNEXE = TRIMESTRE_FRM)
        If IMPORT IsNot Nothing Then IMPORT.Close()
    End Sub
    Private Sub frmSaisieTrimestre_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '
        MdiParent = frmPrincipal
        '
        AcceptButton = btnValider
        CancelButton = btnAnnuler
        Top = 0
        Left = 0
        '
        MATABLE = "_003_DETAILS_ANNEXES"
        ' The order number is computed below, never typed.
        txtNumOrdre.ReadOnly = True
        '
        IDENT_VALIDE = False
        '
        picBénéficiaireError.Visible = True
        ' The icons start in the error state to match IDENT_VALIDE = False.
        picBénéficiairesGood.Visible = False
        ' Column, operator and value are passed in groups of three: dossier, exercise, annex "SUS"
        ' and this quarter.
        DTS04 = DTS(My.Settings.lblPathMDB, MATABLE, "DET_DOSSIER", "=", My.Settings.lblCodeDossier, "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE_FRM, vbNullString, vbNullString, vbNullString, vbNullString, vbNullString, False, vbNullString, vbNullString, False)
        ' VISUALISATION GRILLE
        MISE_EN_FORME_GRILLEE(dtgvDétails)
        With dtgvDétails
            .AutoGenerateColumns = True
            .DataSource = DTS04
            .DataMember = MATABLE
        End With
        ' 
        GESTION_COLONNES(dtgvDétails.Columns(0), False, "Dossier", 70, False, 1)
        GESTION_COLONNES(dtgvDétails.Columns(1), False, "Exercice", 70, False, 1)
        GESTION_COLONNES(dtgvDétails.Columns(2), False, "Annexe", 70, False, 1)
        GESTION_COLONNES(dtgvDétails.Columns(3), False, "Trimestre", 70, False, 1)
        GESTION_COLONNES(dtgvDétails.Columns(4), True, "Ordre", 80, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(5), True, "Num. Facture", 100, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(6), True, "Date Facture", 100, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(7), False, "Type Id.", 70, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(8), True, "Num. Ident.", 80, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(9), True, "Clef", 40, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(10), True, "TVA", 40, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(11), True, "Cat", 40, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(12), True, "Etab", 50, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(13), True, "Raison", 150, False, 1)
        GESTION_COLONNES(dtgvDétails.Columns(14), True, "Adresse", 150, False, 1)
        GESTION_COLONNES(dtgvDétails.Columns(15), True, "Num. Autoris.", 100, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(16), True, "Date Autoris.", 100, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(17), True, "Mnt H.TVA", 100, False, 3)
        GESTION_COLONNES(dtgvDétails.Columns(18), True, "Taux Fodec", 70, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(19), True, "Mnt Fodec", 100, False, 3)
        GESTION_COLONNES(dtgvDétails.Columns(20), True, "Taux D.C", 70, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(21), True, "Mnt D. Consom.", 100, False, 3)
        GESTION_COLONNES(dtgvDétails.Columns(22), True, "Taux TVA", 70, False, 2)
        GESTION_COLONNES(dtgvDétails.Columns(23), True, "Mnt TVA", 100, False, 3)
        ' DETERMINATION DATES DEBUT EXERCICE
        Select Case TRIMESTRE_FRM
            ' The date strings are turned into Dates using the current culture, which must read
            ' the day first. MinDate is set before MaxDate; the reverse order would fail for a
            ' picker still holding its default range. A quarter code other than T1–T4 leaves the
            ' picker unrestricted.
            Case "T1"
                dtpDateFacture.MinDate = ("01/01/" & My.Settings.lblExercice_En_Cours)
                dtpDateFacture.MaxDate = ("31/03/" & My.Settings.lblExercice_En_Cours)
                dtpDateFacture.Value = ("01/01/" & My.Settings.lblExercice_En_Cours)
            Case "T2"
                dtpDateFacture.MinDate = ("01/04/" & My.Settings.lblExercice_En_Cours)
                dtpDateFacture.MaxDate = ("30/06/" & My.Settings.lblExercice_En_Cours)
                dtpDateFacture.Value = ("01/04/" & My.Settings.lblExercice_En_Cours)
            Case "T3"
                dtpDateFacture.MinDate = ("01/07/" & My.Settings.lblExercice_En_Cours)
                dtpDateFacture.MaxDate = ("30/09/" & My.Settings.lblExercice_En_Cours)
                dtpDateFacture.Value = ("01/07/" & My.Settings.lblExercice_En_Cours)
            Case "T4"
                dtpDateFacture.MinDate = ("01/10/" & My.Settings.lblExercice_En_Cours)
                dtpDateFacture.MaxDate = ("31/12/" & My.Settings.lblExercice_En_Cours)
                dtpDateFacture.Value = ("01/10/" & My.Settings.lblExercice_En_Cours)
        End Select
        '
        txtMntHTVA_Leave(Nothing, Nothing)
        txtTauxFODEC_Leave(Nothing, Nothing)
        txtMntFODEC_Leave(Nothing, Nothing)
        txtTauxDC_Leave(Nothing, Nothing)
        txtMntDC_Leave(Nothing, Nothing)
        txtTauxTVA_Leave(Nothing, Nothing)
        txtMntTVA_Leave(Nothing, Nothing)
        ' DETERMINATION NUMERO ORDRE
        DTS06 = DTS(My.Settings.lblPathMDB, MATABLE, "DET_DOSSIER", "=", My.Settings.lblCodeDossier, "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE_FRM, vbNullString, vbNullString, vbNullString, vbNullString, vbNullString, False, vbNullString, vbNullString, False)
        Dim MATBL As DataTable = DTS06.Tables(MATABLE)
        '
        If MATBL.Rows.Count = 0 Then
            ' An empty quarter starts numbering at "000001".
            txtNumOrdre.Text = "000001"
        Else
            ' Takes the last row as returned, keeps its rightmost 6 characters and adds one. For
            ' example, "000041" gives 42, then "000000" & 42 = "00000042", and the right 6 are
            ' "000042". At "999999" the result becomes 1000000, and the right 6 are "000000".
            Dim iORD As Long = (CDbl(Strings.Right(MATBL.Rows(MATBL.Rows.Count - 1)!DET_NUM_ORDRE, 6)) + 1)
            txtNumOrdre.Text = Strings.Right("000000" & iORD, 6)
        End If
        ' APPLICATION MISE EN FORME BOUTONS ET BEEP
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is Button Then MSF_BUTT_DEFAULT(ctrl)
        Next
        ' Hover styling is wired only for these four buttons.
        AddHandler btnValider.MouseMove, AddressOf ALL_CONTROLS_MOUSE_MOVE
        AddHandler btnValider.MouseLeave, AddressOf ALL_CONTROLS_MOUSE_LEAVE
        AddHandler btnAnnuler.MouseMove, AddressOf ALL_CONTROLS_MOUSE_MOVE
        AddHandler btnAnnuler.MouseLeave, AddressOf ALL_CONTROLS_MOUSE_LEAVE
        AddHandler btnImportDonnées.MouseMove, AddressOf ALL_CONTROLS_MOUSE_MOVE
        AddHandler btnImportDonnées.MouseLeave, AddressOf ALL_CONTROLS_MOUSE_LEAVE
        AddHandler btnGénérerTexte.MouseMove, AddressOf ALL_CONTROLS_MOUSE_MOVE
        AddHandler btnGénérerTexte.MouseLeave, AddressOf ALL_CONTROLS_MOUSE_LEAVE
        ' APPLICATION MISE EN FORME BOUTONS ET BEEP
        ALL_CONTROLS_MOUSE_MOVE(btnValider, e)
        ALL_CONTROLS_MOUSE_MOVE(btnAnnuler, e)
        ALL_CONTROLS_MOUSE_MOVE(btnImportDonnées, e)
        ALL_CONTROLS_MOUSE_MOVE(btnGénérerTexte, e)
        ALL_CONTROLS_MOUSE_LEAVE(btnValider, e)
        ALL_CONTROLS_MOUSE_LEAVE(btnAnnuler, e)
        ALL_CONTROLS_MOUSE_LEAVE(btnImportDonnées, e)
        ALL_CONTROLS_MOUSE_LEAVE(btnGénérerTexte, e)

    End Sub
    '
    Private Sub VALIDITE_ABSOLUE_ENREGISTREMENT()
        '
        If Not txtBenefRaison.Text = vbNullString And Not txtBenefAdresse.Text = vbNullString And Not txtBenefIdentifiant.Text = vbNullString And Double.TryParse(txtMntHTVA.Text, Nothing) _
                                               And Double.TryParse(txtMntDC.Text, Nothing) _
                                               And Double.TryParse(txtMntFODEC.Text, Nothing) _
                                               And Double.TryParse(txtMntTVA.Text, Nothing) _
                                               And Double.TryParse(txtTauxFODEC.Text, Nothing) _
                                               And Double.TryParse(txtTauxDC.Text, Nothing) _
                                               And Double.TryParse(txtTauxTVA.Text, Nothing) Then
            ' Validate is enabled only when name, address and identifier are non-empty and all
            ' four amounts and three rates parse as Double.
            btnValider.Enabled = True
        Else
            ' One blank field or one unparseable number, such as "abc" in the TVA rate, keeps
            ' Validate disabled.
            btnValider.Enabled = False
        End If
    End Sub
    '
    Private Sub LANCER_FORMULAIRE_RECHERCHE_BENEF()
        ' The caller tag is set on the default instance before it is shown.
        frmListeRechercheBénéficiaire.FORM_BENEF = "VTE_SUSPENSION"
        '
        frmListeRechercheBénéficiaire.Show()
        ' The search filter is seeded with the name typed so far.
        frmListeRechercheBénéficiaire.txtFiltre.Text = txtBenefRaison.Text
        '
    End Sub
    ' ####################################################################
    Private Sub btnImportDonnées_Click(sender As System.Object, e As System.EventArgs) Handles btnImportDonnées.Click
        ' ANNEXE is the value FERMER_IMPORT_DU_TRIMESTRE matches on. Because this is the default
        ' instance, an import window already open for another quarter is re-linked to this one.
        frmImportExcel.ANNEXE = TRIMESTRE_FRM
        frmImportExcel.Show()
    End Sub
    '
    Private Sub btnAnnuler_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnuler.Click
        '
        If btnAnnuler.Text = "&Quitter" Then
            '
            Me.Close()
            '
        Else
            ' DETERMINATION NUMERO ORDRE
            DTS06 = DTS(My.Settings.lblPathMDB, MATABLE, "DET_DOSSIER", "=", My.Settings.lblCodeDossier, "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE_FRM, vbNullString, vbNullString, vbNullString, vbNullString, vbNullString, False, vbNullString, vbNullString, False)
            ' The order number is recomputed from a fresh query, the same way as on load.
            Dim MATBL As DataTable = DTS06.Tables(MATABLE)
            '
            If MATBL.Rows.Count = 0 Then
                ' An empty quarter starts again at "000001".
                txtNumOrdre.Text = "000001"
            Else
                Dim iORD As Long = (CDbl(Strings.Right(MATBL.Rows(MATBL.Rows.Count - 1)!DET_NUM_ORDRE, 6)) + 1)
                txtNumOrdre.Text = Strings.Right("000000" & iORD, 6)
            End If
            ' After the reset, the next press on this button closes the form.
            btnAnnuler.Text = "&Quitter"
        End If
    End Sub
End Class
