''' <summary>
''' Windows form that holds values set by its caller (four integer codes, a date range, a KS.Gantt
''' chart reference and a DataTable) as public members, and closes itself from a toolbar button.
''' </summary>
Public Class FrmGraficoTempoCaminho


    ''' <summary>
    ''' Backing fields for the Cod properties; each stays 0 until the caller assigns the matching
    ''' property.
    ''' </summary>
    Dim _lnCodEmpresa As Integer
    Dim _lnCodObra As Integer
    Dim _lnCodVersao As Integer
    Dim _lnCodGrupoLB As Integer
    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal vnCodEmpresa As Integer)
            _lnCodEmpresa = vnCodEmpresa
        End Set
    End Property
    Public Property CodObra() As Integer
        Get
            Return _lnCodObra
        End Get
        Set(ByVal vnCodObra As Integer)
            _lnCodObra = vnCodObra
        End Set
    End Property

    Public Property CodVersao() As Integer
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal vnCodVersao As Integer)
            _lnCodVersao = vnCodVersao
        End Set
    End Property

    Public Property CodGrupoLB() As Integer
        Get
            Return _lnCodGrupoLB
        End Get
        Set(ByVal vnCodGrupoLB As Integer)
            _lnCodGrupoLB = vnCodGrupoLB
        End Set
    End Property

    ''' <summary>
    ''' An unassigned Date holds Date.MinValue, so reading these before the caller sets them yields
    ''' that value rather than an error.
    ''' </summary>
    Public Property DataInicial As Date
    Public Property DataFinal As Date
    ''' <summary>
    ''' Stays Nothing until assigned from outside.
    ''' </summary>
    Public Property loGantt As KS.Gantt.Gantt

    Public loQuery As DataTable

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Closing raises the form's FormClosing and FormClosed events.
        Me.Close()
    End Sub

End Class
