''' <summary>A service picked for a work order (FrmSelecionaServicos, FrmMedicaoOS), fed to InsertOSI.</summary>
Public Class Servico
    Public Property CodServico As String
    Public Property Orcado As Boolean
    Public Property Quantidade As Double
    Public Property ValorUnitario As Double
End Class

''' <summary>A work order picked in FrmSelecionaOS, scheduled by FrmProgramacao.</summary>
Public Class OrdemDeServico
    Public Property Codigo As Integer
    Public Property Empresa As String
    Public Property Obra As String
    Public Property Local As String
    Public Property CodPacote As String
    Public Property CodVersao As String
    Public Property Turma As String
    Public Property DataInicio As Date
    Public Property DataFim As Date
End Class

Namespace ProjectDataControlLibrarySample
    ''' <summary>Item type of LinhaDeBalanco.tasks, a list nothing fills.</summary>
    Public Class MyTask
    End Class
End Namespace
