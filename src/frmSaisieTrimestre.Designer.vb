<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaisieTrimestre
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaisieTrimestre))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpValeurs = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtMntDC = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtMntFODEC = New System.Windows.Forms.TextBox
        Me.txtTauxFODEC = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtMntHTVA = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtMntTVA = New System.Windows.Forms.TextBox
        Me.txtTauxTVA = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTauxDC = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnRechercheBenef = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.tblLyPnlValeurs = New System.Windows.Forms.TableLayoutPanel
        Me.Label13 = New System.Windows.Forms.Label
        Me.dtpDateFacture = New System.Windows.Forms.DateTimePicker
        Me.dtpDateAutoris = New System.Windows.Forms.DateTimePicker
        Me.picBénéficiaireError = New System.Windows.Forms.PictureBox
        Me.txtBenefAdresse = New System.Windows.Forms.TextBox
        Me.cntxtMnuTextes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SélectionnerToutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CollerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CouperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBenefEtab = New System.Windows.Forms.TextBox
        Me.grpDurée = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtNumAutoris = New System.Windows.Forms.TextBox
        Me.txtNumFact = New System.Windows.Forms.TextBox
        Me.cmbBenefTVA = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnImportDonnées = New System.Windows.Forms.Button
        Me.btnGénérerTexte = New System.Windows.Forms.Button
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.btnValider = New System.Windows.Forms.Button
        Me.txtNumOrdre = New System.Windows.Forms.TextBox
        Me.txtBenefRaison = New System.Windows.Forms.TextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.SélectionnerToutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cntxtGEditer = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cntxtGSupprimer = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuGrilleChèque = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cntxtGImprimer = New System.Windows.Forms.ToolStripMenuItem
        Me.cntxtGAperçuChèque = New System.Windows.Forms.ToolStripMenuItem
        Me.cmbBenefCatégorie = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.dtgvDétails = New System.Windows.Forms.DataGridView
        Me.tblLyPnlSaisies = New System.Windows.Forms.TableLayoutPanel
        Me.tblLyPnlDonnéeDurée = New System.Windows.Forms.TableLayoutPanel
        Me.grpDonnées = New System.Windows.Forms.GroupBox
        Me.cmbBenefClef = New System.Windows.Forms.ComboBox
        Me.txtBenefIdentifiant = New System.Windows.Forms.TextBox
        Me.cmbBenefTypeIdentifiant = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.picBénéficiairesGood = New System.Windows.Forms.PictureBox
        Me.chkTestDateAutorisation = New System.Windows.Forms.CheckBox
        Me.grpValeurs.SuspendLayout()
        Me.tblLyPnlValeurs.SuspendLayout()
        CType(Me.picBénéficiaireError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cntxtMnuTextes.SuspendLayout()
        Me.grpDurée.SuspendLayout()
        Me.ContextMenuGrilleChèque.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dtgvDétails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblLyPnlSaisies.SuspendLayout()
        Me.tblLyPnlDonnéeDurée.SuspendLayout()
        Me.grpDonnées.SuspendLayout()
        CType(Me.picBénéficiairesGood, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(2, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 34)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Num. Ordre :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpValeurs
        '
        Me.grpValeurs.Controls.Add(Me.Label21)
        Me.grpValeurs.Controls.Add(Me.Label20)
        Me.grpValeurs.Controls.Add(Me.Label17)
        Me.grpValeurs.Controls.Add(Me.txtMntDC)
        Me.grpValeurs.Controls.Add(Me.Label18)
        Me.grpValeurs.Controls.Add(Me.Label10)
        Me.grpValeurs.Controls.Add(Me.Label9)
        Me.grpValeurs.Controls.Add(Me.txtMntFODEC)
        Me.grpValeurs.Controls.Add(Me.txtTauxFODEC)
        Me.grpValeurs.Controls.Add(Me.Label16)
        Me.grpValeurs.Controls.Add(Me.txtMntHTVA)
        Me.grpValeurs.Controls.Add(Me.Label8)
        Me.grpValeurs.Controls.Add(Me.txtMntTVA)
        Me.grpValeurs.Controls.Add(Me.txtTauxTVA)
        Me.grpValeurs.Controls.Add(Me.Label7)
        Me.grpValeurs.Controls.Add(Me.txtTauxDC)
        Me.grpValeurs.Controls.Add(Me.Label11)
        Me.grpValeurs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpValeurs.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpValeurs.ForeColor = System.Drawing.Color.Green
        Me.grpValeurs.Location = New System.Drawing.Point(2, 3)
        Me.grpValeurs.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpValeurs.Name = "grpValeurs"
        Me.grpValeurs.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpValeurs.Size = New System.Drawing.Size(355, 257)
        Me.grpValeurs.TabIndex = 3
        Me.grpValeurs.TabStop = False
        Me.grpValeurs.Text = "Valeurs :"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(318, 187)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(23, 26)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "%"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(319, 123)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 26)
        Me.Label20.TabIndex = 46
        Me.Label20.Text = "%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(319, 61)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 26)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "%"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMntDC
        '
        Me.txtMntDC.BackColor = System.Drawing.Color.Teal
        Me.txtMntDC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMntDC.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMntDC.ForeColor = System.Drawing.Color.White
        Me.txtMntDC.Location = New System.Drawing.Point(196, 158)
        Me.txtMntDC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtMntDC.Name = "txtMntDC"
        Me.txtMntDC.Size = New System.Drawing.Size(121, 27)
        Me.txtMntDC.TabIndex = 5
        Me.txtMntDC.Text = "0"
        Me.txtMntDC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtMntDC, "Montants Droits de Consommation")
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(10, 219)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(182, 26)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Montant TVA :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(10, 123)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(182, 26)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Taux Droits / Consommation :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(10, 59)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(182, 26)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Taux FODEC :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMntFODEC
        '
        Me.txtMntFODEC.BackColor = System.Drawing.Color.Teal
        Me.txtMntFODEC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMntFODEC.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMntFODEC.ForeColor = System.Drawing.Color.White
        Me.txtMntFODEC.Location = New System.Drawing.Point(197, 94)
        Me.txtMntFODEC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtMntFODEC.Name = "txtMntFODEC"
        Me.txtMntFODEC.Size = New System.Drawing.Size(120, 27)
        Me.txtMntFODEC.TabIndex = 3
        Me.txtMntFODEC.Text = "0"
        Me.txtMntFODEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtMntFODEC, "Montant FODEC")
        '
        'txtTauxFODEC
        '
        Me.txtTauxFODEC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTauxFODEC.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTauxFODEC.Location = New System.Drawing.Point(197, 60)
        Me.txtTauxFODEC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtTauxFODEC.Name = "txtTauxFODEC"
        Me.txtTauxFODEC.Size = New System.Drawing.Size(121, 27)
        Me.txtTauxFODEC.TabIndex = 1
        Me.txtTauxFODEC.Text = "1"
        Me.txtTauxFODEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTauxFODEC, "Taux Fodec")
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(10, 91)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(182, 26)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Montant FODEC :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMntHTVA
        '
        Me.txtMntHTVA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMntHTVA.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMntHTVA.Location = New System.Drawing.Point(197, 26)
        Me.txtMntHTVA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtMntHTVA.Name = "txtMntHTVA"
        Me.txtMntHTVA.Size = New System.Drawing.Size(120, 27)
        Me.txtMntHTVA.TabIndex = 0
        Me.txtMntHTVA.Text = "0"
        Me.txtMntHTVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtMntHTVA, "Prix de vente Net Hors Taxes")
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(10, 155)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(182, 26)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Mnt Droits / Consommation :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMntTVA
        '
        Me.txtMntTVA.BackColor = System.Drawing.Color.Teal
        Me.txtMntTVA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMntTVA.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMntTVA.ForeColor = System.Drawing.Color.White
        Me.txtMntTVA.Location = New System.Drawing.Point(196, 222)
        Me.txtMntTVA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtMntTVA.Name = "txtMntTVA"
        Me.txtMntTVA.Size = New System.Drawing.Size(121, 27)
        Me.txtMntTVA.TabIndex = 7
        Me.txtMntTVA.Text = "0"
        Me.txtMntTVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtMntTVA, "Montant TVA")
        '
        'txtTauxTVA
        '
        Me.txtTauxTVA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTauxTVA.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTauxTVA.Location = New System.Drawing.Point(197, 188)
        Me.txtTauxTVA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtTauxTVA.Name = "txtTauxTVA"
        Me.txtTauxTVA.Size = New System.Drawing.Size(121, 27)
        Me.txtTauxTVA.TabIndex = 6
        Me.txtTauxTVA.Text = "0"
        Me.txtTauxTVA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTauxTVA, "Taux de la TVA")
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(10, 25)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(182, 26)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Prix de vente HTVA :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTauxDC
        '
        Me.txtTauxDC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTauxDC.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTauxDC.Location = New System.Drawing.Point(197, 124)
        Me.txtTauxDC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtTauxDC.Name = "txtTauxDC"
        Me.txtTauxDC.Size = New System.Drawing.Size(120, 27)
        Me.txtTauxDC.TabIndex = 4
        Me.txtTauxDC.Text = "0"
        Me.txtTauxDC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTauxDC, "Taux Droits de Consommation")
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(10, 187)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(182, 26)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Taux TVA :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(6, 27)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(143, 20)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Num. Facture :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRechercheBenef
        '
        Me.btnRechercheBenef.BackColor = System.Drawing.SystemColors.Control
        Me.btnRechercheBenef.Image = CType(resources.GetObject("btnRechercheBenef.Image"), System.Drawing.Image)
        Me.btnRechercheBenef.Location = New System.Drawing.Point(498, 22)
        Me.btnRechercheBenef.Name = "btnRechercheBenef"
        Me.btnRechercheBenef.Size = New System.Drawing.Size(43, 34)
        Me.btnRechercheBenef.TabIndex = 2
        Me.btnRechercheBenef.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRechercheBenef, "Vous pouvez importer les données de ce bénéficiaire à partir d'un autre annexe, d'" & _
                "un autre exercice ou d'un autre dossier")
        Me.btnRechercheBenef.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(297, 60)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 20)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Date Autorisat. :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tblLyPnlValeurs
        '
        Me.tblLyPnlValeurs.ColumnCount = 1
        Me.tblLyPnlValeurs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLyPnlValeurs.Controls.Add(Me.grpValeurs, 0, 0)
        Me.tblLyPnlValeurs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblLyPnlValeurs.Location = New System.Drawing.Point(566, 3)
        Me.tblLyPnlValeurs.Name = "tblLyPnlValeurs"
        Me.tblLyPnlValeurs.RowCount = 1
        Me.tblLyPnlValeurs.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLyPnlValeurs.Size = New System.Drawing.Size(359, 263)
        Me.tblLyPnlValeurs.TabIndex = 2
        Me.tblLyPnlValeurs.TabStop = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(293, 26)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Date Facture :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDateFacture
        '
        Me.dtpDateFacture.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDateFacture.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDateFacture.Location = New System.Drawing.Point(417, 21)
        Me.dtpDateFacture.Name = "dtpDateFacture"
        Me.dtpDateFacture.Size = New System.Drawing.Size(123, 27)
        Me.dtpDateFacture.TabIndex = 1
        '
        'dtpDateAutoris
        '
        Me.dtpDateAutoris.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDateAutoris.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDateAutoris.Location = New System.Drawing.Point(418, 55)
        Me.dtpDateAutoris.Name = "dtpDateAutoris"
        Me.dtpDateAutoris.Size = New System.Drawing.Size(122, 27)
        Me.dtpDateAutoris.TabIndex = 3
        '
        'picBénéficiaireError
        '
        Me.picBénéficiaireError.Image = CType(resources.GetObject("picBénéficiaireError.Image"), System.Drawing.Image)
        Me.picBénéficiaireError.Location = New System.Drawing.Point(106, 64)
        Me.picBénéficiaireError.Name = "picBénéficiaireError"
        Me.picBénéficiaireError.Size = New System.Drawing.Size(26, 23)
        Me.picBénéficiaireError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBénéficiaireError.TabIndex = 42
        Me.picBénéficiaireError.TabStop = False
        '
        'txtBenefAdresse
        '
        Me.txtBenefAdresse.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBenefAdresse.ContextMenuStrip = Me.cntxtMnuTextes
        Me.txtBenefAdresse.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBenefAdresse.Location = New System.Drawing.Point(106, 99)
        Me.txtBenefAdresse.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtBenefAdresse.MaxLength = 120
        Me.txtBenefAdresse.Name = "txtBenefAdresse"
        Me.txtBenefAdresse.Size = New System.Drawing.Size(435, 27)
        Me.txtBenefAdresse.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtBenefAdresse, "Saisissez l'adresse du client")
        '
        'cntxtMnuTextes
        '
        Me.cntxtMnuTextes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntxtMnuTextes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SélectionnerToutToolStripMenuItem1, Me.CollerToolStripMenuItem, Me.CopierToolStripMenuItem, Me.CouperToolStripMenuItem})
        Me.cntxtMnuTextes.Name = "ContextMenuGrilleChèque"
        Me.cntxtMnuTextes.Size = New System.Drawing.Size(257, 100)
        '
        'SélectionnerToutToolStripMenuItem1
        '
        Me.SélectionnerToutToolStripMenuItem1.Name = "SélectionnerToutToolStripMenuItem1"
        Me.SélectionnerToutToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SélectionnerToutToolStripMenuItem1.Size = New System.Drawing.Size(256, 24)
        Me.SélectionnerToutToolStripMenuItem1.Text = "&Sélectionner Tout"
        '
        'CollerToolStripMenuItem
        '
        Me.CollerToolStripMenuItem.Image = CType(resources.GetObject("CollerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CollerToolStripMenuItem.Name = "CollerToolStripMenuItem"
        Me.CollerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.CollerToolStripMenuItem.Size = New System.Drawing.Size(256, 24)
        Me.CollerToolStripMenuItem.Text = "&Coller"
        '
        'CopierToolStripMenuItem
        '
        Me.CopierToolStripMenuItem.Image = CType(resources.GetObject("CopierToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopierToolStripMenuItem.Name = "CopierToolStripMenuItem"
        Me.CopierToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopierToolStripMenuItem.Size = New System.Drawing.Size(256, 24)
        Me.CopierToolStripMenuItem.Text = "Copier"
        '
        'CouperToolStripMenuItem
        '
        Me.CouperToolStripMenuItem.Image = CType(resources.GetObject("CouperToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CouperToolStripMenuItem.Name = "CouperToolStripMenuItem"
        Me.CouperToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CouperToolStripMenuItem.Size = New System.Drawing.Size(256, 24)
        Me.CouperToolStripMenuItem.Text = "Couper"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(9, 101)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 20)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Adresse :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBenefEtab
        '
        Me.txtBenefEtab.ContextMenuStrip = Me.cntxtMnuTextes
        Me.txtBenefEtab.Enabled = False
        Me.txtBenefEtab.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBenefEtab.Location = New System.Drawing.Point(502, 64)
        Me.txtBenefEtab.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtBenefEtab.MaxLength = 3
        Me.txtBenefEtab.Name = "txtBenefEtab"
        Me.txtBenefEtab.Size = New System.Drawing.Size(39, 27)
        Me.txtBenefEtab.TabIndex = 8
        Me.txtBenefEtab.Text = "000"
        Me.txtBenefEtab.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpDurée
        '
        Me.grpDurée.Controls.Add(Me.chkTestDateAutorisation)
        Me.grpDurée.Controls.Add(Me.Label19)
        Me.grpDurée.Controls.Add(Me.txtNumAutoris)
        Me.grpDurée.Controls.Add(Me.Label15)
        Me.grpDurée.Controls.Add(Me.Label14)
        Me.grpDurée.Controls.Add(Me.Label13)
        Me.grpDurée.Controls.Add(Me.txtNumFact)
        Me.grpDurée.Controls.Add(Me.dtpDateAutoris)
        Me.grpDurée.Controls.Add(Me.dtpDateFacture)
        Me.grpDurée.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDurée.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDurée.ForeColor = System.Drawing.Color.Green
        Me.grpDurée.Location = New System.Drawing.Point(2, 143)
        Me.grpDurée.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpDurée.Name = "grpDurée"
        Me.grpDurée.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpDurée.Size = New System.Drawing.Size(553, 117)
        Me.grpDurée.TabIndex = 2
        Me.grpDurée.TabStop = False
        Me.grpDurée.Text = "Documents :"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(6, 57)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(143, 20)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Num. Autorisation :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNumAutoris
        '
        Me.txtNumAutoris.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumAutoris.ContextMenuStrip = Me.cntxtMnuTextes
        Me.txtNumAutoris.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumAutoris.Location = New System.Drawing.Point(153, 55)
        Me.txtNumAutoris.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtNumAutoris.Name = "txtNumAutoris"
        Me.txtNumAutoris.Size = New System.Drawing.Size(120, 27)
        Me.txtNumAutoris.TabIndex = 2
        Me.txtNumAutoris.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtNumAutoris, "La durée en jours est une donnée obligatoire .. Exp: 26 jours pour 1 mois, etc")
        '
        'txtNumFact
        '
        Me.txtNumFact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumFact.ContextMenuStrip = Me.cntxtMnuTextes
        Me.txtNumFact.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumFact.Location = New System.Drawing.Point(153, 25)
        Me.txtNumFact.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtNumFact.Name = "txtNumFact"
        Me.txtNumFact.Size = New System.Drawing.Size(120, 27)
        Me.txtNumFact.TabIndex = 0
        Me.txtNumFact.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtNumFact, "La durée en jours est une donnée obligatoire .. Exp: 26 jours pour 1 mois, etc")
        '
        'cmbBenefTVA
        '
        Me.cmbBenefTVA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBenefTVA.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBenefTVA.FormattingEnabled = True
        Me.cmbBenefTVA.Items.AddRange(New Object() {"A", "P", "B", "D", "N"})
        Me.cmbBenefTVA.Location = New System.Drawing.Point(412, 64)
        Me.cmbBenefTVA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbBenefTVA.Name = "cmbBenefTVA"
        Me.cmbBenefTVA.Size = New System.Drawing.Size(41, 26)
        Me.cmbBenefTVA.TabIndex = 6
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipTitle = "Quanelor Ventes en Suspension"
        '
        'btnImportDonnées
        '
        Me.btnImportDonnées.BackColor = System.Drawing.SystemColors.Control
        Me.btnImportDonnées.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImportDonnées.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportDonnées.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnImportDonnées.Location = New System.Drawing.Point(3, 3)
        Me.btnImportDonnées.Name = "btnImportDonnées"
        Me.btnImportDonnées.Size = New System.Drawing.Size(222, 48)
        Me.btnImportDonnées.TabIndex = 0
        Me.btnImportDonnées.Text = "&Importer les données"
        Me.ToolTip1.SetToolTip(Me.btnImportDonnées, "Si vous avez vos données sous Excel, texte ou autre, vous pouvez les importer en c" & _
                "liquant ici")
        Me.btnImportDonnées.UseVisualStyleBackColor = False
        '
        'btnGénérerTexte
        '
        Me.btnGénérerTexte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGénérerTexte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGénérerTexte.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnGénérerTexte.Location = New System.Drawing.Point(236, 3)
        Me.btnGénérerTexte.Name = "btnGénérerTexte"
        Me.btnGénérerTexte.Size = New System.Drawing.Size(222, 48)
        Me.btnGénérerTexte.TabIndex = 1
        Me.btnGénérerTexte.Text = "&Générer Fichier Texte"
        Me.ToolTip1.SetToolTip(Me.btnGénérerTexte, "Si vous avez terminé la saisie et la vérification, vous pouvez générer votre fich" & _
                "ier texte en cliquant ici")
        Me.btnGénérerTexte.UseVisualStyleBackColor = True
        '
        'btnAnnuler
        '
        Me.btnAnnuler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAnnuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnuler.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAnnuler.Location = New System.Drawing.Point(469, 3)
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.Size = New System.Drawing.Size(222, 48)
        Me.btnAnnuler.TabIndex = 3
        Me.btnAnnuler.Text = "&Quitter"
        Me.ToolTip1.SetToolTip(Me.btnAnnuler, "Quitter / Annuler")
        Me.btnAnnuler.UseVisualStyleBackColor = True
        '
        'btnValider
        '
        Me.btnValider.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnValider.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValider.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnValider.Location = New System.Drawing.Point(702, 3)
        Me.btnValider.Name = "btnValider"
        Me.btnValider.Size = New System.Drawing.Size(223, 48)
        Me.btnValider.TabIndex = 2
        Me.btnValider.Text = "&Ajouter"
        Me.ToolTip1.SetToolTip(Me.btnValider, "Validation de l'ajout ou de la modification de l'enregistrement en-cours")
        Me.btnValider.UseVisualStyleBackColor = True
        '
        'txtNumOrdre
        '
        Me.txtNumOrdre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNumOrdre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumOrdre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtNumOrdre.Location = New System.Drawing.Point(122, 3)
        Me.txtNumOrdre.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtNumOrdre.MaxLength = 6
        Me.txtNumOrdre.Name = "txtNumOrdre"
        Me.txtNumOrdre.ReadOnly = True
        Me.txtNumOrdre.Size = New System.Drawing.Size(116, 26)
        Me.txtNumOrdre.TabIndex = 0
        Me.txtNumOrdre.TabStop = False
        Me.txtNumOrdre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtNumOrdre, "Le numéro d'ordre de l'enregistrement en-cours de modification ou de saisie")
        '
        'txtBenefRaison
        '
        Me.txtBenefRaison.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBenefRaison.ContextMenuStrip = Me.cntxtMnuTextes
        Me.txtBenefRaison.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBenefRaison.Location = New System.Drawing.Point(106, 29)
        Me.txtBenefRaison.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtBenefRaison.MaxLength = 40
        Me.txtBenefRaison.Name = "txtBenefRaison"
        Me.txtBenefRaison.Size = New System.Drawing.Size(387, 27)
        Me.txtBenefRaison.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtBenefRaison, "Saisissez la Raison sociale ou pressez sur F4 pour choisir un Client")
        '
        'SélectionnerToutToolStripMenuItem
        '
        Me.SélectionnerToutToolStripMenuItem.Name = "SélectionnerToutToolStripMenuItem"
        Me.SélectionnerToutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SélectionnerToutToolStripMenuItem.Size = New System.Drawing.Size(252, 24)
        Me.SélectionnerToutToolStripMenuItem.Text = "&Sélectionner tout"
        '
        'cntxtGEditer
        '
        Me.cntxtGEditer.Image = CType(resources.GetObject("cntxtGEditer.Image"), System.Drawing.Image)
        Me.cntxtGEditer.Name = "cntxtGEditer"
        Me.cntxtGEditer.Size = New System.Drawing.Size(252, 24)
        Me.cntxtGEditer.Text = "Editer"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(249, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'cntxtGSupprimer
        '
        Me.cntxtGSupprimer.Image = CType(resources.GetObject("cntxtGSupprimer.Image"), System.Drawing.Image)
        Me.cntxtGSupprimer.Name = "cntxtGSupprimer"
        Me.cntxtGSupprimer.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.cntxtGSupprimer.Size = New System.Drawing.Size(252, 24)
        Me.cntxtGSupprimer.Text = "Supprimer"
        '
        'ContextMenuGrilleChèque
        '
        Me.ContextMenuGrilleChèque.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuGrilleChèque.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntxtGEditer, Me.cntxtGSupprimer, Me.ToolStripSeparator1, Me.cntxtGImprimer, Me.cntxtGAperçuChèque, Me.ToolStripSeparator2, Me.SélectionnerToutToolStripMenuItem})
        Me.ContextMenuGrilleChèque.Name = "ContextMenuGrilleChèque"
        Me.ContextMenuGrilleChèque.Size = New System.Drawing.Size(253, 136)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(249, 6)
        '
        'cntxtGImprimer
        '
        Me.cntxtGImprimer.Image = CType(resources.GetObject("cntxtGImprimer.Image"), System.Drawing.Image)
        Me.cntxtGImprimer.Name = "cntxtGImprimer"
        Me.cntxtGImprimer.Size = New System.Drawing.Size(252, 24)
        Me.cntxtGImprimer.Text = "&Imprimer Attestation"
        Me.cntxtGImprimer.Visible = False
        '
        'cntxtGAperçuChèque
        '
        Me.cntxtGAperçuChèque.Image = CType(resources.GetObject("cntxtGAperçuChèque.Image"), System.Drawing.Image)
        Me.cntxtGAperçuChèque.Name = "cntxtGAperçuChèque"
        Me.cntxtGAperçuChèque.Size = New System.Drawing.Size(252, 24)
        Me.cntxtGAperçuChèque.Text = "&Aperçu Attestation"
        Me.cntxtGAperçuChèque.Visible = False
        '
        'cmbBenefCatégorie
        '
        Me.cmbBenefCatégorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBenefCatégorie.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBenefCatégorie.FormattingEnabled = True
        Me.cmbBenefCatégorie.Items.AddRange(New Object() {"M", "P", "C", "N", "E"})
        Me.cmbBenefCatégorie.Location = New System.Drawing.Point(457, 64)
        Me.cmbBenefCatégorie.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbBenefCatégorie.Name = "cmbBenefCatégorie"
        Me.cmbBenefCatégorie.Size = New System.Drawing.Size(41, 26)
        Me.cmbBenefCatégorie.TabIndex = 7
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtgvDétails, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tblLyPnlSaisies, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 275.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(934, 512)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 7
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnImportDonnées, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnGénérerTexte, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnAnnuler, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnValider, 6, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 455)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(928, 54)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtNumOrdre, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(928, 34)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'dtgvDétails
        '
        Me.dtgvDétails.AllowUserToAddRows = False
        Me.dtgvDétails.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgvDétails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgvDétails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgvDétails.ContextMenuStrip = Me.ContextMenuGrilleChèque
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgvDétails.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgvDétails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgvDétails.Location = New System.Drawing.Point(3, 318)
        Me.dtgvDétails.Name = "dtgvDétails"
        Me.dtgvDétails.ReadOnly = True
        Me.dtgvDétails.Size = New System.Drawing.Size(928, 131)
        Me.dtgvDétails.TabIndex = 3
        '
        'tblLyPnlSaisies
        '
        Me.tblLyPnlSaisies.ColumnCount = 2
        Me.tblLyPnlSaisies.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblLyPnlSaisies.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblLyPnlSaisies.Controls.Add(Me.tblLyPnlDonnéeDurée, 0, 0)
        Me.tblLyPnlSaisies.Controls.Add(Me.tblLyPnlValeurs, 1, 0)
        Me.tblLyPnlSaisies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblLyPnlSaisies.Location = New System.Drawing.Point(3, 43)
        Me.tblLyPnlSaisies.Name = "tblLyPnlSaisies"
        Me.tblLyPnlSaisies.RowCount = 1
        Me.tblLyPnlSaisies.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblLyPnlSaisies.Size = New System.Drawing.Size(928, 269)
        Me.tblLyPnlSaisies.TabIndex = 0
        '
        'tblLyPnlDonnéeDurée
        '
        Me.tblLyPnlDonnéeDurée.ColumnCount = 1
        Me.tblLyPnlDonnéeDurée.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tblLyPnlDonnéeDurée.Controls.Add(Me.grpDonnées, 0, 0)
        Me.tblLyPnlDonnéeDurée.Controls.Add(Me.grpDurée, 0, 1)
        Me.tblLyPnlDonnéeDurée.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblLyPnlDonnéeDurée.Location = New System.Drawing.Point(3, 3)
        Me.tblLyPnlDonnéeDurée.Name = "tblLyPnlDonnéeDurée"
        Me.tblLyPnlDonnéeDurée.RowCount = 2
        Me.tblLyPnlDonnéeDurée.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 53.23194!))
        Me.tblLyPnlDonnéeDurée.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 46.76806!))
        Me.tblLyPnlDonnéeDurée.Size = New System.Drawing.Size(557, 263)
        Me.tblLyPnlDonnéeDurée.TabIndex = 1
        Me.tblLyPnlDonnéeDurée.TabStop = True
        '
        'grpDonnées
        '
        Me.grpDonnées.Controls.Add(Me.picBénéficiaireError)
        Me.grpDonnées.Controls.Add(Me.btnRechercheBenef)
        Me.grpDonnées.Controls.Add(Me.txtBenefAdresse)
        Me.grpDonnées.Controls.Add(Me.Label5)
        Me.grpDonnées.Controls.Add(Me.txtBenefEtab)
        Me.grpDonnées.Controls.Add(Me.cmbBenefCatégorie)
        Me.grpDonnées.Controls.Add(Me.cmbBenefTVA)
        Me.grpDonnées.Controls.Add(Me.cmbBenefClef)
        Me.grpDonnées.Controls.Add(Me.txtBenefIdentifiant)
        Me.grpDonnées.Controls.Add(Me.cmbBenefTypeIdentifiant)
        Me.grpDonnées.Controls.Add(Me.Label3)
        Me.grpDonnées.Controls.Add(Me.txtBenefRaison)
        Me.grpDonnées.Controls.Add(Me.Label2)
        Me.grpDonnées.Controls.Add(Me.picBénéficiairesGood)
        Me.grpDonnées.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDonnées.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDonnées.ForeColor = System.Drawing.Color.Green
        Me.grpDonnées.Location = New System.Drawing.Point(2, 3)
        Me.grpDonnées.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpDonnées.Name = "grpDonnées"
        Me.grpDonnées.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpDonnées.Size = New System.Drawing.Size(553, 134)
        Me.grpDonnées.TabIndex = 0
        Me.grpDonnées.TabStop = False
        Me.grpDonnées.Text = "Données Bénéficiaire :"
        '
        'cmbBenefClef
        '
        Me.cmbBenefClef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBenefClef.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBenefClef.FormattingEnabled = True
        Me.cmbBenefClef.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "P", "Q", "R", "S", "T", "V", "W", "X", "Y", "Z"})
        Me.cmbBenefClef.Location = New System.Drawing.Point(367, 64)
        Me.cmbBenefClef.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbBenefClef.Name = "cmbBenefClef"
        Me.cmbBenefClef.Size = New System.Drawing.Size(41, 26)
        Me.cmbBenefClef.TabIndex = 5
        '
        'txtBenefIdentifiant
        '
        Me.txtBenefIdentifiant.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBenefIdentifiant.ContextMenuStrip = Me.cntxtMnuTextes
        Me.txtBenefIdentifiant.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBenefIdentifiant.Location = New System.Drawing.Point(251, 64)
        Me.txtBenefIdentifiant.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtBenefIdentifiant.MaxLength = 8
        Me.txtBenefIdentifiant.Name = "txtBenefIdentifiant"
        Me.txtBenefIdentifiant.Size = New System.Drawing.Size(112, 27)
        Me.txtBenefIdentifiant.TabIndex = 4
        Me.txtBenefIdentifiant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbBenefTypeIdentifiant
        '
        Me.cmbBenefTypeIdentifiant.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBenefTypeIdentifiant.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBenefTypeIdentifiant.FormattingEnabled = True
        Me.cmbBenefTypeIdentifiant.Items.AddRange(New Object() {"Mat. Fiscal", "C.I.N", "N° Passeport", "Autre"})
        Me.cmbBenefTypeIdentifiant.Location = New System.Drawing.Point(143, 64)
        Me.cmbBenefTypeIdentifiant.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbBenefTypeIdentifiant.Name = "cmbBenefTypeIdentifiant"
        Me.cmbBenefTypeIdentifiant.Size = New System.Drawing.Size(104, 26)
        Me.cmbBenefTypeIdentifiant.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(9, 67)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Identifiant :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(9, 31)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Raison :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picBénéficiairesGood
        '
        Me.picBénéficiairesGood.Image = CType(resources.GetObject("picBénéficiairesGood.Image"), System.Drawing.Image)
        Me.picBénéficiairesGood.Location = New System.Drawing.Point(106, 64)
        Me.picBénéficiairesGood.Name = "picBénéficiairesGood"
        Me.picBénéficiairesGood.Size = New System.Drawing.Size(26, 23)
        Me.picBénéficiairesGood.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBénéficiairesGood.TabIndex = 43
        Me.picBénéficiairesGood.TabStop = False
        Me.picBénéficiairesGood.Visible = False
        '
        'chkTestDateAutorisation
        '
        Me.chkTestDateAutorisation.AutoSize = True
        Me.chkTestDateAutorisation.Checked = True
        Me.chkTestDateAutorisation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTestDateAutorisation.Location = New System.Drawing.Point(312, 89)
        Me.chkTestDateAutorisation.Name = "chkTestDateAutorisation"
        Me.chkTestDateAutorisation.Size = New System.Drawing.Size(228, 22)
        Me.chkTestDateAutorisation.TabIndex = 10
        Me.chkTestDateAutorisation.Text = "Tester Date Autorisation"
        Me.ToolTip1.SetToolTip(Me.chkTestDateAutorisation, "Cochez cette case si vous voulez activer le test de la date de l'autorisation")
        Me.chkTestDateAutorisation.UseVisualStyleBackColor = True
        '
        'frmSaisieTrimestre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 512)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSaisieTrimestre"
        Me.grpValeurs.ResumeLayout(False)
        Me.grpValeurs.PerformLayout()
        Me.tblLyPnlValeurs.ResumeLayout(False)
        CType(Me.picBénéficiaireError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cntxtMnuTextes.ResumeLayout(False)
        Me.grpDurée.ResumeLayout(False)
        Me.grpDurée.PerformLayout()
        Me.ContextMenuGrilleChèque.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.dtgvDétails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblLyPnlSaisies.ResumeLayout(False)
        Me.tblLyPnlDonnéeDurée.ResumeLayout(False)
        Me.grpDonnées.ResumeLayout(False)
        Me.grpDonnées.PerformLayout()
        CType(Me.picBénéficiairesGood, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
