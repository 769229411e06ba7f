' Part of the designer-marked main form class, holding state shared across its partial
' declarations and the menu and button controls its event handlers bind to.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Private hWnd_A As Long
    Private hWnd_B As Long
    ''' <summary>
    ''' Both lists start as Nothing, so they must be created before any Add or loop over them.
    ''' </summary>
    Private lstGruposLocais As List(Of String)
    Private lstGantts As List(Of KS.Gantt.Gantt)
    Private _lcUsuario As String
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes any Handles-clause handler follow whichever control is assigned to these
    ''' fields.
    ''' </summary>
    Friend WithEvents AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadMenuItem9 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents TSMenuItemSelecao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ASAPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ASAPFalseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KANBANMateriaisToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RadButtonElement42 As Telerik.WinControls.UI.RadButtonElement
End Class
