Partial Class frmImportExcel
    Inherits System.Windows.Forms.Form

    Friend WithEvents CntxtA200TypeIdentifiant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA200NuméroIdentifiant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA200NomPrénom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA200PosteActivité As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA200Adresse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202Loyers15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202HONO5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202Jetons20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202Salaries15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202PVImmob2_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202LoyersHotels5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202Artistes5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202HonoBurExp2_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202MntHonorires15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202MntCommissions15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202MntCourtage15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA202MntRémunérationsActivitésNonCommerciales15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA203IntérêtsDesComptesSpéciauxDépargne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA203IntérêtsDesAutresCapitauxMobiliers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA203IntérêtsPayésAuxÉtabBancairesNonÉtablis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA200RetenueOpérée As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA200MontantNetServi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtMnuGrilleAnnexe456 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA400TypeIdentifiant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA400NuméroIdentifiant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA400NomPrénom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA400PosteActivité As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA400Adresse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404MntHonorires15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404MntCommissions15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404MntCourtage15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404Loyers15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404RemunActNonCommer15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404TravauxConstruction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404TravauxMontage As System.Windows.Forms.ToolStripMenuItem
End Class
