Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Shared test helpers: a clean start (no open window, no registry values, no database) and an
''' answerer for the message boxes the program shows.
''' </summary>
Friend Module Commun

    Friend ReadOnly Property Fenetres As Global.ZalneTra.My.MyProject.MyForms
        Get
            Return Global.ZalneTra.My.MyProject.Forms
        End Get
    End Property

    Friend ReadOnly Property Reglages As Global.ZalneTra.My.MySettings
        Get
            Return Global.ZalneTra.My.MySettings.Default
        End Get
    End Property

    ' Exceptions raised while windows handle their messages. As in the program (MyApplication),
    ' those raised inside Mono's Windows Forms alone are not counted.
    Friend ReadOnly ExceptionsDesFenetres As New List(Of Exception)
    Private Sub Application_ThreadException(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        If (e.Exception.StackTrace & "").Contains(" ZalneTra.") Then ExceptionsDesFenetres.Add(e.Exception)
    End Sub

    ''' <summary>Closes every window and removes the registry keys and database of earlier tests.</summary>
    Friend Sub DemarrageVierge()
        ArreterReponses()
        RemoveHandler Application.ThreadException, AddressOf Application_ThreadException
        AddHandler Application.ThreadException, AddressOf Application_ThreadException
        ExceptionsDesFenetres.Clear()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Application.DoEvents()
        For Each cle In {"SOFTWARE\Quanelor Consult", "SOFTWARE\Quanelor Vte Susp", "SOFTWARE\AppData"}
            Registry.CurrentUser.DeleteSubKeyTree(cle, False)
            Registry.LocalMachine.DeleteSubKeyTree(cle, False)
        Next
        If Reglages.lblPathMDB <> "" AndAlso IO.File.Exists(Reglages.lblPathMDB) Then IO.File.Delete(Reglages.lblPathMDB)
        Reglages.lblPathMDB = ""
        RepondreAuxMessages()
    End Sub

    ''' <summary>Shows the main window as the program's start does and returns it.</summary>
    Friend Function Demarrer() As Global.ZalneTra.frmPrincipal
        Dim f = Fenetres.frmPrincipal
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' ---- Message boxes: a timer reads and answers them while they are open. ----
    Friend ReadOnly Messages As New List(Of String)
    Private Reponse As DialogResult
    Private WithEvents Minuteur As Timer

    ''' <summary>From now on, records each message box's text and answers it with _REPONSE.</summary>
    Friend Sub RepondreAuxMessages(Optional ByVal _REPONSE As DialogResult = DialogResult.OK)
        Reponse = _REPONSE
        Messages.Clear()
        If Minuteur Is Nothing Then Minuteur = New Timer With {.Interval = 50}
        Minuteur.Start()
    End Sub

    Friend Sub ArreterReponses()
        If Minuteur IsNot Nothing Then Minuteur.Stop()
    End Sub

    Private Sub Minuteur_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Minuteur.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Dim champ = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(CStr(champ.GetValue(f)))
            Dim bouton = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = Reponse OrElse b.Text.Replace("&", "") = Reponse.ToString())
            If bouton IsNot Nothing Then bouton.PerformClick() Else f.Close()
        Next
    End Sub

End Module

''' <summary>Quarter helpers: open a quarter from the main window's menu, and store a line.</summary>
Friend Module Trimestres

    Friend Function OuvrirTrimestre(ByVal PRINCIPAL As Global.ZalneTra.frmPrincipal, ByVal TRIMESTRE As String) As Global.ZalneTra.frmSaisieTrimestre
        Dim article = PRINCIPAL.mnuTrimestres.DropDownItems.Cast(Of ToolStripItem).First(Function(a) a.Tag = TRIMESTRE)
        article.PerformClick()
        Application.DoEvents()
        Return Fenetres.frmSaisieTrimestre
    End Function

    ''' <summary>Stores a C.I.N line of the current file and year directly in the database.</summary>
    Friend Sub AjouterLigne(ByVal TRIMESTRE As String, ByVal ORDRE As String, ByVal RAISON As String)
        Dim ds = Global.ZalneTra.ConnexionBDD.DTS(Reglages.lblPathMDB, "_003_DETAILS_ANNEXES")
        Dim ligne = ds.Tables(0).NewRow
        For Each champ In {"DET_FACTURE_NUM", "DET_IDENT_CLEF", "DET_IDENT_TVA", "DET_IDENT_CAT", "DET_IDENT_ETAB", "DET_AUTORISATION_NUM"}
            ligne(champ) = ""
        Next
        For Each champ In {"DET_MONTANT_HTVA", "DET_FODEC_TAUX", "DET_FODEC_MNT", "DET_DC_TAUX", "DET_DC_MNT", "DET_TVA_TAUX", "DET_TVA_MNT"}
            ligne(champ) = 0
        Next
        ligne("DET_DOSSIER") = Reglages.lblCodeDossier : ligne("DET_EXERCICE") = Reglages.lblExercice_En_Cours
        ligne("DET_ANNEXE") = "SUS" : ligne("DET_TRIMESTRE") = TRIMESTRE : ligne("DET_NUM_ORDRE") = ORDRE
        ligne("DET_FACTURE_DATE") = New Date(2026, 5, 2) : ligne("DET_AUTORISATION_DATE") = New Date(2026, 1, 2)
        ligne("DET_IDENT_TYPE") = 2 : ligne("DET_IDENT_NUM") = "01234567"
        ligne("DET_RAISON") = RAISON : ligne("DET_ADRESSE") = "TUNIS"
        Global.ZalneTra.ConnexionBDD.AJOUTER_ENREGISTREMENT_A_DATASET(ligne, ds, ds.Tables(0), Reglages.lblPathMDB, "_003_DETAILS_ANNEXES")
    End Sub

End Module

''' <summary>Window tests: a clean start before, no message box left answering and no window exception after.</summary>
Public MustInherit Class TestsDeFenetres

    <SetUp>
    Public Sub Preparer()
        DemarrageVierge()
    End Sub

    <TearDown>
    Public Sub Terminer()
        ArreterReponses()
        Assert.IsEmpty(ExceptionsDesFenetres)
    End Sub

End Class
