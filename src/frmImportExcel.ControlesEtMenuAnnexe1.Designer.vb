Partial Class frmImportExcel
    Inherits System.Windows.Forms.Form

    Friend WithEvents dtgvImportFromExcel As System.Windows.Forms.DataGridView
    Friend WithEvents btnColler As System.Windows.Forms.Button
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnAuditerLIgnes As System.Windows.Forms.Button
    Friend WithEvents CntxtMnuColler As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtMnuVider As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtMnuGrilleAnnexe1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CntxtColonne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtSupprimerSélection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents optErreursBloquantes As System.Windows.Forms.RadioButton
    Friend WithEvents optErreursNonBloquantes As System.Windows.Forms.RadioButton
    Friend WithEvents optHorsErreursBloquantes As System.Windows.Forms.RadioButton
    Friend WithEvents optToutes As System.Windows.Forms.RadioButton
    Friend WithEvents cntxtSélectionnerTout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImporterDonnées As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CntxtMnuGrilleAnnexe23 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100NbreJours As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100RevenuImposable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100Avantages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100BrutImposable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100RevenuRéinvesti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100RetenueRégimeCommun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100Retenue20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100SalaireNet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFormatDonnées As System.Windows.Forms.Button
    Friend WithEvents NePasAffecterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100TypeIdentifiant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100NuméroIdentifiant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100NomPrénom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100Poste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100Adresse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100SitFamiliale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100Enfants As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100DateDéut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA100DateFin As System.Windows.Forms.ToolStripMenuItem
End Class
