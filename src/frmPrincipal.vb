''' <summary>
''' Fenêtre principale MDI : elle prépare le registre, le dossier de travail et la base de
''' données, puis ouvre les fenêtres trimestrielles.
''' </summary>
Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ' Fenêtre fille active (fixée par frmImportExcel_Activated).
    Public ACTIVE_FORM As Form

    Friend WithEvents mnuPrincipal As New MenuStrip
    Friend WithEvents mnuTrimestres As New ToolStripMenuItem("&Trimestres")

    Public Sub New()
        Me.Text = "Déclaration des ventes en suspension"
        Me.IsMdiContainer = True
        Me.Size = New Size(1260, 1000)
        For Each TRIMESTRE In {"T1", "T2", "T3", "T4"}
            mnuTrimestres.DropDownItems.Add("Trimestre " & TRIMESTRE, Nothing, AddressOf mnuTrimestre_Click).Tag = TRIMESTRE
        Next
        mnuPrincipal.Items.Add(mnuTrimestres)
        Me.MainMenuStrip = mnuPrincipal
        Me.Controls.Add(mnuPrincipal)
    End Sub

    ' Ouvre la fenêtre trimestrielle (instance par défaut, sur laquelle travaille l'import).
    Private Sub mnuTrimestre_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Application.OpenForms.OfType(Of frmSaisieTrimestre).Any Then frmSaisieTrimestre.Close()
        frmSaisieTrimestre.TRIMESTRE_FRM = CType(sender, ToolStripItem).Tag
        frmSaisieTrimestre.Show()
    End Sub

    Private Sub frmPrincipal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If REGISTRE_VERIFIER_SI_LOCAL_CONTIENT_LES_CLEFS() Then REGISTRE_TRANSFERER_UNE_COPIE_DES_REGISTRES_AU_CURRENT_USER()
        ' Dossier du journal d'import (JI.txt) et des modèles Excel (Templates).
        Dim DOSSIER As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Quanelor Consult", "Quanelor Vte Susp")
        IO.Directory.CreateDirectory(IO.Path.Combine(DOSSIER, "Templates"))
        ' Modèle Excel ouvert par le bouton Excel de l'import.
        Dim MODELE As String = IO.Path.Combine(DOSSIER, "Templates", "Modèle VSP.xlt")
        If Not IO.File.Exists(MODELE) Then IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Modèle VSP.xlt"), MODELE)
        My.Settings.lblPathMDB = PATH_MDB_SELON_REGISTRE()
        If My.Settings.lblPathMDB = "" Then
            My.Settings.lblPathMDB = IO.Path.Combine(DOSSIER, "ZalneTra.db")
            ENREGISTRER_PATH_REGISTRE(My.Settings.lblPathMDB)
        End If
        CREER_BASE_SI_ABSENTE(My.Settings.lblPathMDB)
    End Sub

End Class
