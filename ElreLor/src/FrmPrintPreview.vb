''' <summary>
''' Holds values a caller sets before showing the preview: five integer codes kept in private
''' backing fields, a KS.Gantt.Gantt reference and a DataTable of tasks, and its Load handler is
''' empty.
''' </summary>
Public Class FrmPrintPreview

    ''' <summary>
    ''' Each code field stays 0 until its property is set, so an unset code reads as 0.
    ''' </summary>
    Private _lnCodEmpresa As Integer
    Private _lnCodObra As Integer
    Private _lnCodVersao As Integer
    Private _lnCodLocal As Integer
    Private _lnCodPacote As Integer
    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property

    Public Property CodObra() As Integer
        Get
            Return _lnCodObra
        End Get
        Set(ByVal value As Integer)
            _lnCodObra = value
        End Set
    End Property

    Public Property CodVersao() As Integer
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal value As Integer)
            _lnCodVersao = value
        End Set
    End Property

    Public Property CodLocal() As Integer
        Get
            Return _lnCodLocal
        End Get
        Set(ByVal value As Integer)
            _lnCodLocal = value
        End Set
    End Property

    Public Property CodPacote() As Integer
        Get
            Return _lnCodPacote
        End Get
        Set(ByVal value As Integer)
            _lnCodPacote = value
        End Set
    End Property

    ''' <summary>
    ''' Auto-implemented, unlike the codes above, and Nothing until a caller assigns it.
    ''' </summary>
    Public Property loGantt As KS.Gantt.Gantt

    ''' <summary>
    ''' A public field rather than a property, and Nothing until assigned.
    ''' </summary>
    Public TasksTable As DataTable

    Private Sub FrmPrintPreview_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub


End Class
