Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadMenuSeparatorItem2 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuItem4 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadButtonElement16 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadRibbonBarGroup7 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup5 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RadButtonElement11 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarGroup8 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup6 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RadButtonElement12 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement17 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement18 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents AdicionarLinhaDeProduçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelecionarEquipeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadRibbonBarGroup4 As Telerik.WinControls.UI.RadRibbonBarGroup

    Friend WithEvents RadRibbonBarButtonGroup7 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RadButtonElement7 As Telerik.WinControls.UI.RadButtonElement
    Private WithEvents statusStrip1 As StatusStrip
    Private WithEvents toolStripStatusLabelTaskName As ToolStripStatusLabel
    Private WithEvents toolStripStatusLabelStartDate As ToolStripStatusLabel
    Private WithEvents toolStripStatusLabelEndDate As ToolStripStatusLabel
    Private WithEvents toolStripStatusLabelDuration As ToolStripStatusLabel
    Friend WithEvents RadRibbonBarButtonGroup8 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RadButtonElement19 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement20 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement24 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement21 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement22 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement23 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents EquipeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiçosOrçamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RadDropDownRelatorios As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents RadMenuItem5 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadOffice2007ScreenTipElement1 As Telerik.WinControls.UI.RadOffice2007ScreenTipElement
    Friend WithEvents RelPacotesLB As FastReport.Report
    Friend WithEvents RadButtonElement25 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents ToolStripStatusValorOrcado As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RadMenuItem6 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem7 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItem8 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadButtonElement26 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement27 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement28 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement29 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement30 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement31 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement32 As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadButtonElement33 As Telerik.WinControls.UI.RadButtonElement
End Class
