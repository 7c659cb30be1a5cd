Imports ZalneTra

''' <summary>
''' Drives the main window's quarter menu, the import and format windows it leads to, and the
''' program's unhandled-exception handler. Each test gets the clean start and answered message boxes
''' of TestsDeFenetres. Windows are reached through the program's default form instances, so a
''' window left open is the one a later call returns.
''' </summary>
<TestFixture>
Public Class FenetresTests
    Inherits TestsDeFenetres

    <Test>
    Public Sub LeMenuOuvreLeTrimestreAvecSesLignesSesDatesEtLeNumeroSuivant()
        Dim principal = Demarrer()
        ' The quarter opens once before any line is stored, so the second menu click must show
        ' rows stored after the window first opened. The grid then holds only the T2 line, not the
        ' T3 one.
        OuvrirTrimestre(principal, "T2")
        AjouterLigne("T2", "000007", "CLIENT T2")
        AjouterLigne("T3", "000001", "CLIENT T3")

        Dim trimestre = OuvrirTrimestre(principal, "T2")

        Assert.AreSame(principal, trimestre.MdiParent)
        Assert.AreEqual(1, trimestre.dtgvDétails.Rows.Count)
        Assert.AreEqual(24, trimestre.dtgvDétails.Columns.Count)
        Assert.AreEqual("CLIENT T2", trimestre.dtgvDétails.Item(13, 0).Value)
        Assert.AreEqual(New Date(2026, 4, 1), trimestre.dtpDateFacture.MinDate)
        Assert.AreEqual(New Date(2026, 6, 30), trimestre.dtpDateFacture.MaxDate)
        ' The proposed order is one past the highest stored, so 000007 gives 000008.
        Assert.AreEqual("000008", trimestre.txtNumOrdre.Text)
    End Sub

    <Test>
    Public Sub UnTrimestreVidePropose000001()
        Dim trimestre = OuvrirTrimestre(Demarrer(), "T4")
        Assert.AreEqual(0, trimestre.dtgvDétails.Rows.Count)
        Assert.AreEqual("000001", trimestre.txtNumOrdre.Text)
    End Sub

    <Test>
    Public Sub LImportOuvertDuTrimestreEstCeluiDuTrimestre()
        Dim principal = Demarrer()
        OuvrirTrimestre(principal, "T1").btnImportDonnées.PerformClick()
        Fenetres.frmImportExcel.btnFormatDonnées.PerformClick()
        Application.DoEvents()
        Dim format = Fenetres.frmTypeDonnéesAImporter
        Dim trimestre = OuvrirTrimestre(principal, "T2")

        trimestre.btnImportDonnées.PerformClick()
        Application.DoEvents()

        Dim import = Fenetres.frmImportExcel
        Assert.IsTrue(import.Visible)
        Assert.AreEqual("T2", import.ANNEXE)
        Assert.AreSame(import.CntxtMnuGrilleVSP, import.dtgvImportFromExcel.ContextMenuStrip)
        Assert.AreEqual(Color.DarkGreen, import.btnColler.BackColor, "le bouton garde la couleur de son concepteur")
        MiseenFormeBouton.ALL_CONTROLS_MOUSE_MOVE(import.btnColler, EventArgs.Empty)
        Assert.AreNotEqual(Color.DarkGreen, import.btnColler.BackColor, "mis en évidence sous la souris")
        MiseenFormeBouton.ALL_CONTROLS_MOUSE_LEAVE(import.btnColler, EventArgs.Empty)
        Assert.AreEqual(Color.DarkGreen, import.btnColler.BackColor)

        import.btnFormatDonnées.PerformClick()
        Application.DoEvents()
        ' The format window opened from T1's import is reused for T2 and retitled, not opened
        ' again.
        Assert.AreSame(format, Fenetres.frmTypeDonnéesAImporter, "la fenêtre du T1, restée ouverte, resservie")
        StringAssert.EndsWith("- T2", format.Text)
        Assert.AreSame(format, principal.ActiveMdiChild, "au premier plan")
        Assert.AreEqual("Num. Facture", Fenetres.frmTypeDonnéesAImporter.dtgvFormat.Item(0, 0).Value)
        Assert.AreEqual(15, Fenetres.frmTypeDonnéesAImporter.dtgvFormat.Rows.Count)

        trimestre.Close()
        Application.DoEvents()
        Assert.IsFalse(Application.OpenForms.OfType(Of frmImportExcel).Any, "l'import se ferme avec son trimestre")
    End Sub

    <Test>
    Public Sub UneErreurDuProgrammeEstMontreeEtLeProgrammeContinue()
        ' The handler is private, so reflection finds it and calls it on the program's application
        ' object, as the runtime would.
        Dim gestionnaire = GetType(Global.ZalneTra.My.MyApplication).GetMethod("MyApplication_UnhandledException", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim erreur As Exception = Nothing
        Try
            Fenetres.frmImportExcel.COPIER()
        Catch ex As Exception
            erreur = ex
        End Try
        ' The first exception comes from program code. The second is never thrown, so it has no
        ' stack trace naming the program, like one raised by the framework alone. Neither may stop
        ' the program, but only the first is shown, hence a single recorded message.
        For Each exception In {erreur, New InvalidOperationException("levée par Mono seul")}
            Dim e As New ApplicationServices.UnhandledExceptionEventArgs(True, exception)
            gestionnaire.Invoke(Global.ZalneTra.My.MyProject.Application, {Nothing, e})
            Assert.IsFalse(e.ExitApplication)
        Next

        Assert.AreEqual({erreur.Message}, Messages)
    End Sub

End Class
