' Declares the form's controls and releases its component container. The constructor runs
' InitializeComponent before anything else, because every control field is Nothing until then. The
' controls are declared WithEvents, so event handlers can attach to them through Handles clauses.
' Dispose frees the components container first and then lets the base Form release its own
' resources. Two plain fields, ANNEXE and mouseLocation, hold state that the form's code shares
' across calls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportExcel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must come first, so the WithEvents fields hold real controls before any
    ''' other code touches them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form is still disposed even if disposing the
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose, where disposing is
            ' True. The Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because each menu item field is WithEvents, assigning a new item to it moves any Handles
    ''' subscriptions from the old instance to the new one.
    ''' </summary>
    Friend WithEvents CntxtA404TravauxContrôle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404PVImmob2_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404Jetons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404PlusValueActions1030 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA405Marche1_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA405TVA050 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA405TVA100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA400RetenueOpérée As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA400MontantNetServi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntxtA406MontantRistournesCommerciales As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NePasAffecterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NePasAffecterToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtA404RevenusDesValeurs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExcel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CntxtA100Redevance1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntxtA406AssietteVtesForfait As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntxtA406AvanceVentesForfait As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is the only ContextMenuStrip field. These declarations alone do not attach the menu
    ''' items to it.
    ''' </summary>
    Friend WithEvents CntxtMnuGrilleVSP As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPTypeIdentifiant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPNumIdentifiant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPRaisonSociale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPAdresse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPNumAutorisation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPDateAutorisation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPMntHTVA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPTauxFodec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPMntDC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPTauxTVA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPMntTVA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem37 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem38 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPNumFacture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPDateFacture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPMntFodec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntxtVSPTauxDC As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A new CheckBox starts with Checked set to False, so both check boxes read as unchecked until
    ''' the user or code changes them.
    ''' </summary>
    Friend WithEvents chkModèleQuanelor As System.Windows.Forms.CheckBox
    Friend WithEvents CopierLaSélectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkTestDateAutorisation As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' This is a public field, not a property, so any caller can set it. It stays Nothing until one
    ''' does, and code that reads it must allow for that.
    ''' </summary>
    Public ANNEXE As String

    ''' <summary>
    ''' At class level Dim makes this field private. It starts as Nothing, so any code that reads
    ''' its RowIndex or ColumnIndex must first check that it has been assigned.
    ''' </summary>
    Dim mouseLocation As DataGridViewCellEventArgs

End Class
