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

    ''' <summary>Closes every window and removes the registry keys and database of earlier tests.</summary>
    Friend Sub DemarrageVierge()
        ArreterReponses()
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
            Dim bouton = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = Reponse)
            If bouton IsNot Nothing Then bouton.PerformClick() Else f.Close()
        Next
    End Sub

End Module
