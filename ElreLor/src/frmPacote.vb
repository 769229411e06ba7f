' Drives a dialog that either creates a new line-of-balance package or edits an existing one, and
' shows it on a KS Gantt chart. Before the form loads, the caller sets the code properties
' (company, site, version, group, package) and loGantt. Setting ModoUpdate, to any value,
' immediately runs LayOutAlteraPacote, which reads the package and, for a group, its child
' packages into the edit controls and a checkable Telerik tree of locations. frmPacote_Load then
' uses the stored flag to pick the insert or edit layout. Button2 routes to Incluir or Alterar,
' which write through LinhaDeBalanco and close with DialogResult.OK. A separate tab edits
' per-function labour estimates, and it can copy the selected package's estimates to its sibling
' packages with one SQL batch.
#Region "Imports"
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Windows.Forms
Imports KS

#End Region

''' <summary>
''' Modal editor for one package. Each database call goes through the shared LinhaDeBalanco and
''' Geral helpers, keyed by the company, site, version and group codes held in the properties below.
''' </summary>
Public Class frmPacote

    ''' <summary>
    ''' InitializeComponent must run first, because the ModoUpdate setter writes to designer
    ''' controls and may be called before the form is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Company code passed as the first key to every data call on this form, including the SQL text
    ''' built in AplicarParaTodosOsPacotes.
    ''' </summary>
    Private _lnCodEmpresa As String
    Public Property CodEmpresa() As String
        Get
            Return _lnCodEmpresa
        End Get
        Set(Value As String)
            _lnCodEmpresa = Value
        End Set
    End Property

    ''' <summary>
    ''' Site code passed to every data call; it also filters the location and package rows in
    ''' AplicarParaTodosOsPacotes.
    ''' </summary>
    Private _lnCodObra As String
    Public Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(value As String)
            _lnCodObra = value
        End Set
    End Property

    ''' <summary>
    ''' Version code kept as text. Alterar and Incluir convert it to Double and refuse to save when
    ''' it is 0 or less; an empty or non-numeric value makes that conversion throw.
    ''' </summary>
    Private _lnCodVersao As String
    Public Property CodVersao() As String
        Get
            Return _lnCodVersao
        End Get
        Set(value As String)
            _lnCodVersao = value
        End Set
    End Property

    ''' <summary>
    ''' Code of the package being edited. LayOutAlteraPacote takes an Integer, so the text is
    ''' converted implicitly when ModoUpdate is set, and a non-numeric value raises
    ''' InvalidCastException there. Incluir overwrites it with the code the insert returns.
    ''' </summary>
    Private _lnCodPacote As String
    Public Property CodPacote() As String
        Get
            Return _lnCodPacote
        End Get
        Set(value As String)
            _lnCodPacote = value
        End Set
    End Property


    ''' <summary>
    ''' Group code used as the parent location when the location list is read, and as the
    ''' CODLOCALGRUPO filter in AplicarParaTodosOsPacotes.
    ''' </summary>
    Private _lnCodGrupoLB As String
    Public Property CodGrupoLB() As String
        Get
            Return _lnCodGrupoLB
        End Get
        Set(value As String)
            _lnCodGrupoLB = value
        End Set
    End Property

    ''' <summary>
    ''' Boolean flag exposed as Integer: the setter treats any nonzero value as True, and the getter
    ''' converts True back with VB rules. For example, setting 1 stores True and reading it back
    ''' gives -1.
    ''' </summary>
    Private _lgModoUpdate As Boolean
    Public Property ModoUpdate() As Integer
        Get
            Return _lgModoUpdate
        End Get
        Set(value As Integer)
            ' The package is loaded before the flag is stored, so during LayOutAlteraPacote
            ' _lgModoUpdate still holds its old value. The edtDurcaoPacotes handler depends on
            ' this. CodEmpresa, CodObra, CodVersao, CodPacote, CodGrupoLB, Grupo, Nivel and
            ' loGantt must already be set when this runs.
            Call LayOutAlteraPacote(_lnCodPacote)
            _lgModoUpdate = CType(value, Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Level value; LayOutAlteraPacote enables the team-count and both delay editors only when it
    ''' equals 2.
    ''' </summary>
    Private _lnNivel As Integer
    Public Property Nivel() As Integer
        Get
            Return _lnNivel
        End Get
        Set(value As Integer)
            _lnNivel = value
        End Set
    End Property

    ''' <summary>
    ''' True when the package is a group. For a group, LayOutAlteraPacote also loads the child
    ''' packages, Alterar also updates them, and frmPacote_Load keeps the labour-estimate tab
    ''' disabled.
    ''' </summary>
    Public Property Grupo As Boolean

    ''' <summary>
    ''' Incluir sets this to the code of the newly inserted package. AplicarParaTodosOsPacotes uses
    ''' it as the CODPACOTEMAE whose non-group children receive copied estimates.
    ''' </summary>
    Public Property CodLinhaDeProducao As String
    ''' <summary>
    ''' Chart the dialog works with. It is read for the selected item's start date and for
    ''' QtdLinhasPorSecao, and Incluir passes it on when adding the new row; it must be set before
    ''' ModoUpdate or Load.
    ''' </summary>
    Public Property loGantt As KS.Gantt.Gantt
#End Region

    '======================================================
    Private Sub GetLocais()
        ' Fills lochkLocais with the locations one level below the group location (gcNivelLB + 1),
        ' one unchecked checkbox node per location. The node text is "ID - DESCRICAO" and its
        ' Value is UNIQUEIDLOCAL, which GetArrayLocais later returns.
        Dim loDt As New DataTable
        Dim lnUniqueIDLocal As Integer
        Dim lcIDDescricao As String
        Dim lni As Integer
        Try
            loDt = Geral.GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, _lnCodGrupoLB, Geral.gcNivelLB + 1, True, False)
            lni = 0
            For Each dr As DataRow In loDt.Rows
                ' The text is converted implicitly to Integer; a non-numeric UNIQUEIDLOCAL throws
                ' and lands in the Catch below, with the nodes added so far kept.
                lnUniqueIDLocal = dr("UNIQUEIDLOCAL").ToString
                lcIDDescricao = dr("ID") & " - " & dr("DESCRICAO").ToString
                ' Skips a location whose composed text already names a node. In edit mode for a
                ' group, the checked nodes added first by LayOutAlteraPacote therefore stay
                ' checked and are not duplicated by this call.
                If lochkLocais.Nodes.IndexOf(lcIDDescricao) < 0 Then
                    Dim node As New Telerik.WinControls.UI.RadTreeNode
                    node.CheckType = Telerik.WinControls.UI.CheckType.CheckBox
                    node.Name = lcIDDescricao
                    node.Text = lcIDDescricao
                    node.Value = lnUniqueIDLocal
                    lochkLocais.Nodes.Add(node)
                End If
                lni = lni + 1
            Next
        Catch ex As Exception
            ' Any failure is reported in a message box that includes the stack trace, and the
            ' dialog stays usable.
            MsgBox("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
        End Try
    End Sub
    '*********************************************************************
    '* altera um pacote
    '*********************************************************************
    Dim lbPossuiHeader As Boolean = False
    ''' <summary>
    ''' Mother code read from the child rows in LayOutAlteraPacote; the last child row wins. Alterar
    ''' passes it when it has to insert the package row.
    ''' </summary>
    Dim lcCODPACOTEMAE As String

    ''' <summary>
    ''' Copies a package into the controls. It first reads the package's own rows, then, for a
    ''' group, reads its child packages, fills in fields the own row did not supply, and lists each
    ''' child's location as a checked node. Each row overwrites the controls, so with several rows
    ''' the last one read decides the values.
    ''' </summary>
    Private Sub LayOutAlteraPacote(ByVal lnCodigo As Integer)
        Dim loDT As DataTable
        Dim lcIDDescricao As String
        Dim lnUniquie As Integer
        Dim lni As Integer
        Dim lcCODPACOTE As String
        ' ========================================================================================
        Button2.Text = "Alterar"
        ' The start date comes from the first item selected in the Gantt. With no selection it is
        ' the package's own DATA_INICIAL, read below.
        If Not IsNothing(loGantt.SelectedItems) Then
            If loGantt.SelectedItems.Count > 0 Then
                DateTimePicker1.Value = loGantt.SelectedItems(0).StartDate
            End If
        End If

        ' Rows for this package code, ordered by DATA_INICIAL, with Grupo and the group code as
        ' filters.
        loDT = LinhaDeBalanco.GetDataLinhasDeProducao(_lnCodEmpresa, _lnCodObra, _lnCodVersao, lnCodigo, -1, Grupo, _lnCodGrupoLB, "DATA_INICIAL")
        ' ***********************************************************************************************************************
        For Each drlp As DataRow In loDT.Rows
            lbPossuiHeader = True
            edtDescricao.Text = drlp("LINHADEPRODUCAO")
            ' Stored as a fraction and shown as a percentage: 0.35 displays as 35. Alterar divides
            ' by 100 again before saving.
            edtPercentualRealizado.Value = drlp("Percentual_Realizado") * 100
            If loGantt.SelectedItems.Count = 0 Then DateTimePicker1.Value = drlp("DATA_INICIAL")
            '*************************************************************
            ' Trata Valor Default
            '*************************************************************
            If drlp("POSICAO") > 0 Then
                Dim lnPosicao As Integer = drlp("POSICAO")
                ' Caps the stored position at the chart's lines per section, the same limit
                ' frmPacote_Load sets as edtPosicao.Maximum. For example, a stored 12 with 10
                ' lines per section shows 10. A position of 0 or less leaves the editor's current
                ' value.
                If lnPosicao > loGantt.QtdLinhasPorSecao Then
                    lnPosicao = loGantt.QtdLinhasPorSecao
                End If
                edtPosicao.Value = lnPosicao
            End If

            ' Cleared here, but setting edtQtdEquipes on the next lines can tick it again through
            ' edtQtdEquipes_ValueChanged. frmPacote_Load clears it once more after this method has
            ' run.
            chkCriarLinks.Checked = False

            edtPeso.Value = drlp("PESO_ORCAMENTO")
            edtFatorDificuldade.Value = drlp("FATOR_DIFICULDADE")
            edtQtdEquipes.Value = drlp("QTD_EQUIPES")
            edtAtrasoEntreSsequencia.Value = drlp("ATRASO_ENTRE_SEQUENCIA")
            edtAtrasoEntreEquipes.Value = drlp("ATRASO_ENTRE_EQUIPES")
            edtDurcaoPacotes.Value = drlp("DURACAO_PACOTE")
            edtObservacoes.Text = drlp("ANOTACOES")
            ' ============================================================================
            Dim loColor As Color = System.Drawing.ColorTranslator.FromOle(drlp("COR"))
            Panel2.BackColor = loColor
            cmbboxClr.Text = loColor.Name

            ' Only level 2 unlocks these three editors. At other levels they keep whatever enabled
            ' state the designer gave them.
            If Nivel = 2 Then
                edtQtdEquipes.Enabled = True

                edtAtrasoEntreSsequencia.Enabled = True

                edtAtrasoEntreEquipes.Enabled = True
            End If
        Next
        ' ========================================================================================
        If Grupo Then
            ' Child packages of this group (mother code = lnCodigo), ordered by ORDEM_EXECUCAO.
            ' Each child contributes one checked location node.
            loDT = LinhaDeBalanco.GetDataLinhasDeProducao(_lnCodEmpresa, _lnCodObra, _lnCodVersao, -1, lnCodigo, -1, -1, "ORDEM_EXECUCAO")
            ' ReDim with Count allocates Count + 1 elements, indexed 0 to Count, so the child rows
            ' fill indexes 0 to Count - 1.
            ReDim loMatrizLocaisComPacotes(loDT.Rows.Count)
            lni = 0
            For Each drlp As DataRow In loDT.Rows
                lcCODPACOTEMAE = drlp("CODPACOTEMAE")
                ' Reset for every child so that a NULL DURACAOPADRAO leaves 0. After the loop the
                ' editor holds the last child's value.
                edtDuracaoPacoteEst.Value = 0
                If Not IsDBNull(drlp("DURACAOPADRAO")) Then
                    edtDuracaoPacoteEst.Value = drlp("DURACAOPADRAO")
                End If
                ' Without an own row for the package, the child rows supply the header fields,
                ' with NULL numeric values read as 0. The last child's values remain.
                If lbPossuiHeader = False Then
                    edtDescricao.Text = drlp("LINHADEPRODUCAO")
                    '===================================================
                    edtPercentualRealizado.Value = drlp("Percentual_Realizado") * 100
                    '*************************************************************
                    ' Trata Valor Default da posição
                    '*************************************************************
                    If drlp("POSICAO") > 0 Then
                        Dim lnPosicao As Integer = drlp("POSICAO")
                        If lnPosicao > loGantt.QtdLinhasPorSecao Then
                            lnPosicao = loGantt.QtdLinhasPorSecao
                        End If
                        edtPosicao.Value = lnPosicao
                    End If
                    edtPeso.Value = 0
                    If Not IsDBNull(drlp("PESO_ORCAMENTO")) Then
                        edtPeso.Value = drlp("PESO_ORCAMENTO")
                    End If
                    edtFatorDificuldade.Value = 0
                    edtFatorDificuldade.Value = drlp("FATOR_DIFICULDADE")
                    edtQtdEquipes.Value = 0
                    If Not IsDBNull(drlp("QTD_EQUIPES")) Then edtQtdEquipes.Value = drlp("QTD_EQUIPES")
                    edtAtrasoEntreSsequencia.Value = 0
                    If Not IsDBNull(drlp("ATRASO_ENTRE_SEQUENCIA")) Then
                        edtAtrasoEntreSsequencia.Value = drlp("ATRASO_ENTRE_SEQUENCIA")
                    End If
                    edtAtrasoEntreEquipes.Value = 0
                    If Not IsDBNull(drlp("ATRASO_ENTRE_EQUIPES")) Then
                        edtAtrasoEntreEquipes.Value = drlp("ATRASO_ENTRE_EQUIPES")
                    End If
                    edtDurcaoPacotes.Value = 0
                    If Not IsDBNull(drlp("DURACAO_PACOTE")) Then
                        edtDurcaoPacotes.Value = drlp("DURACAO_PACOTE")
                    End If
                    edtObservacoes.Text = drlp("ANOTACOES")
                    ' ============================================================================
                    Dim loColor As Color = System.Drawing.ColorTranslator.FromOle(drlp("COR"))
                    Panel2.BackColor = loColor
                    cmbboxClr.Text = loColor.Name
                End If
                ' ================================================================================                
                lcIDDescricao = drlp("ID") & " - " & drlp("DESC_LOCAL")
                lnUniquie = drlp("UNIQUEIDLOCAL")

                loMatrizLocaisComPacotes(lni) = lnUniquie
                ' ================================================================================
                Dim node As New Telerik.WinControls.UI.RadTreeNode
                node.CheckType = Telerik.WinControls.UI.CheckType.CheckBox

                node.Name = lcIDDescricao
                node.Text = lcIDDescricao
                node.Value = lnUniquie
                ' Checked because a child package already exists at this location. Checked nodes
                ' are what GetArrayLocais passes to UpdatePacotesLinhaDeProducao in Alterar.
                node.Checked = True
                lochkLocais.Nodes.Add(node)

                '================================================================
                lni = lni + 1
            Next

            ' Appends the group's remaining locations as unchecked nodes, so the user can add
            ' locations to the group.
            Call GetLocais()

        End If

    End Sub

    '*****************************************************************************

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closes without saving; the caller sees DialogResult.Cancel.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub
    ''' <summary>
    ''' Runs after any ModoUpdate assignment, so it can override control states that
    ''' LayOutAlteraPacote set.
    ''' </summary>
    Private Sub frmPacote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ==============================================================================================================
        ' Definicao do Numeric control da Posicao no grafico
        ' ==============================================================================================================
        edtPosicao.Maximum = loGantt.QtdLinhasPorSecao
        '==========================================================================
        chkCriarLinks.Checked = False
        '==========================================================================
        Call LoadColors()
        Call LoadLinhasDeProducao()
        ' Edit mode defaults to checked. The checked state is later passed to
        ' UpdatePacotesLinhaDeProducao.
        chkNaoAlterarDuracaoPacotes.Enabled = True
        chkNaoAlterarDuracaoPacotes.Checked = True
        '=======================================================================
        If _lgModoUpdate = False Then
            ' Insert mode: link creation is forced on and locked, the duration option is locked
            ' checked, and the tree is filled with every location of the group, all unchecked.
            chkCriarLinks.Checked = True
            chkCriarLinks.Enabled = False
            '=======================================================================
            chkNaoAlterarDuracaoPacotes.Enabled = False
            chkNaoAlterarDuracaoPacotes.Checked = True
            Call GetLocais()
            '=======================================================================
        End If

        ' The labour-estimate tab is usable only for non-group packages.
        tpEstimativaMO.Enabled = False
        If Grupo = False Then
            tpEstimativaMO.Enabled = True
        End If

    End Sub

    Private Sub LoadLinhasDeProducao()
        ' Fills cmbboxLPs with the version's packages from the same helper, passing -1 for code
        ' and mother code and 1 in the argument LayOutAlteraPacote fills with Grupo. Each item is
        ' a ListBoxItem whose Value is the package code; Alterar and Incluir read that Value.
        Dim loDt As New DataTable
        Dim lnCode As Integer
        Dim lcDesc As String

        Try
            loDt = LinhaDeBalanco.GetDataLinhasDeProducao(_lnCodEmpresa, _lnCodObra, _lnCodVersao, -1, -1, 1, _lnCodGrupoLB, "")
            For Each dr As DataRow In loDt.Rows
                ' Codigo is converted implicitly to Integer; a non-numeric code ends the fill in
                ' the Catch below, keeping the items added so far.
                lnCode = dr("Codigo").ToString
                lcDesc = dr("LINHADEPRODUCAO").ToString
                Call Me.cmbboxLPs.Items.Add(New Geral.ListBoxItem(lnCode, lcDesc))
            Next
            Me.cmbboxLPs.DisplayMember = "Description"
            Me.cmbboxLPs.ValueMember = "Value"
        Catch ex As Exception
            MsgBox("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Disabled while saving so a second click cannot start a second insert or update before
        ' the first returns.
        Button2.Enabled = False
        If _lgModoUpdate = False Then
            Call Incluir()
        Else
            Call Alterar()
        End If
        Button2.Enabled = True

    End Sub
    ''' <summary>
    ''' Saves an existing package. It validates, builds the colour and constraint type, then writes
    ''' the package row: update if LayOutAlteraPacote found it, insert otherwise. For a group, it
    ''' then updates the child packages with the checked locations. It closes with OK only if every
    ''' write reported success.
    ''' </summary>
    Private Sub Alterar()
        Dim lcColor As String
        Dim lnColor As Color
        Dim lniColor As Integer
        ' ====================================================
        Dim lbOK As Boolean
        Dim lnCodPacote As Integer
        Dim lnCodLinha As Integer
        Dim lnCodLinhaLP As Integer
        Dim lnTech As Boolean
        Dim lnBuffer As Integer
        Dim lcConstrains As String

        If Me.edtDescricao.Text = "" Then
            MsgBox("Favor Informar uma Descrição.")
            Exit Sub
        End If
        ' CType throws on an empty or non-numeric version code; values of 0 or less are refused
        ' with a message and nothing is written.
        If CType(_lnCodVersao, Double) <= 0 Then
            MsgBox("Erro: Código Versão não informado.")
            Exit Sub
        End If
        ' When LayOutAlteraPacote set the colour by Text, there is no SelectedItem, so the typed
        ' text is used.
        If Not IsNothing(cmbboxClr.SelectedItem) Then
            lcColor = cmbboxClr.SelectedItem.ToString
        Else
            lcColor = cmbboxClr.Text
        End If
        ' A name that is not a predefined colour gives ARGB 0, so such a colour is saved as 0.
        lnColor = Color.FromName(lcColor)
        ' RGB packs the channels as R + G*256 + B*65536, the layout ColorTranslator.FromOle reads
        ' back in LayOutAlteraPacote. For example, R=255, G=128, B=0 gives 255 + 32768 = 33023.
        lniColor = RGB(lnColor.R, lnColor.G, lnColor.B)
        ' =========================================================================================================================================
        ' primeiro insere a linha de produção no LB
        ' =========================================================================================================================================
        lbOK = False
        lnCodPacote = -1
        lnCodLinha = -1
        lnTech = False
        lnTech = chkCriarLinks.Checked
        lnBuffer = Convert.ToInt32(Me.edtBuffer.Value)
        ' Only the exact text "Início-Fim" selects StartEnd; "Fim-Início", an empty box or any
        ' other text keeps EndStart.
        lcConstrains = "EndStart"
        If cbxTipoRelacionamento.Text = "Início-Fim" Then
            lcConstrains = "StartEnd"
        End If
        If cbxTipoRelacionamento.Text = "Fim-Início" Then
            lcConstrains = "EndStart"
        End If
        If lbPossuiHeader = True Then
            ' The start date goes as "yyyy-MM-dd HH:mm:ss" text, and the percentage is divided
            ' back to a fraction (35 becomes 0.35).
            lbOK = LinhaDeBalanco.UpdatePacote(_lnCodEmpresa, _lnCodObra, _lnCodGrupoLB, _lnCodPacote, _lnCodVersao, lniColor, 0, DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToInt32(Me.edtPosicao.Value), Convert.ToDouble(Me.edtDurcaoPacotes.Value), Convert.ToDouble(Me.edtDuracaoPacoteEst.Value), Convert.ToDouble(Me.edtPeso.Value), Convert.ToInt32(Me.edtFatorDificuldade.Value), Convert.ToInt32(Me.edtQtdEquipes.Value), Convert.ToInt32(Me.edtAtrasoEntreSsequencia.Value), Me.edtDescricao.Text, Convert.ToDouble(Me.edtPercentualRealizado.Value / 100), Convert.ToInt32(Me.edtPontoDePedido.Value), Convert.ToInt32(Me.edtAtrasoEntreEquipes.Value), Convert.ToDouble(Me.edtValorRealizado.Value), Me.edtObservacoes.Text)
        Else
            ' Used when the package has no row of its own. It inserts one under the mother code
            ' read from the child rows, passes Nothing for the location list, and counts any
            ' returned code of 0 or more as success.
            lbOK = LinhaDeBalanco.InsertLinhaDeProducao(_lnCodEmpresa, _lnCodObra, _lnCodGrupoLB, _lnCodVersao,
                                                       lcCODPACOTEMAE, lniColor, 0,
                                                       DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToInt32(Me.edtPosicao.Value),
                                                       Convert.ToDouble(Me.edtDurcaoPacotes.Value), Convert.ToDouble(Me.edtDuracaoPacoteEst.Value),
                                                       Convert.ToDouble(Me.edtPeso.Value), Convert.ToInt32(Me.edtFatorDificuldade.Value), Convert.ToInt32(Me.edtQtdEquipes.Value),
                                                       Nothing,
                                                       Convert.ToInt32(Me.edtAtrasoEntreSsequencia.Value), Me.edtDescricao.Text,
                                                       Convert.ToDouble(Me.edtPercentualRealizado.Value / 100),
                                                       Convert.ToInt32(Me.edtPontoDePedido.Value), Convert.ToInt32(Me.edtAtrasoEntreEquipes.Value), Convert.ToDouble(Me.edtValorRealizado.Value), Me.edtObservacoes.Text,
                                                       Nothing, Nothing, Nothing, Nothing, Convert.ToInt32(Me.edtBuffer.Value), lcConstrains) >= 0
        End If
        '===========================================================================================================================================================================================
        ' agora update dos demais pacotes do grupo
        '===========================================================================================================================================================================================
        If Grupo = True Then
            ' Without a selected package, lnCodLinhaLP keeps its default of 0.
            If Not IsNothing(cmbboxLPs.SelectedItem) Then
                lnCodLinhaLP = CType(cmbboxLPs.SelectedItem.Value, Integer)
            End If
            ' update dos demais pacotes
            lbOK = lbOK And LinhaDeBalanco.UpdatePacotesLinhaDeProducao(loGantt, _lnCodEmpresa, _lnCodObra, _lnCodGrupoLB, _lnCodPacote, _lnCodVersao, lniColor, 0,
                                               DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToInt32(Me.edtPosicao.Value),
                                               Convert.ToDouble(Me.edtDurcaoPacotes.Value),
                                               Convert.ToDouble(Me.edtDuracaoPacoteEst.Value),
                                               Convert.ToDouble(Me.edtPeso.Value), Convert.ToInt32(Me.edtFatorDificuldade.Value),
                                               Convert.ToInt32(Me.edtQtdEquipes.Value),
                                               GetArrayLocais(),
                                               Convert.ToInt32(Me.edtAtrasoEntreSsequencia.Value), Me.edtDescricao.Text,
                                               Convert.ToDouble(Me.edtPercentualRealizado.Value / 100),
                                               Convert.ToInt32(Me.edtPontoDePedido.Value), Convert.ToInt32(Me.edtAtrasoEntreEquipes.Value), Convert.ToDouble(Me.edtValorRealizado.Value), Me.edtObservacoes.Text, lnCodLinhaLP, lnBuffer, lnTech, Me.chkNaoAlterarDuracaoPacotes.Checked, lcConstrains)
        End If

        ' On failure the exception leaves the dialog open, and the message always names
        ' InsertLinhaDeProducao, whichever call failed.
        If lbOK = False Then
            Throw New Exception("Erro na inclusão da Linha de Produção. Função : InsertLinhaDeProducao")
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub
    '*****************************************************************************
    Private Sub Incluir()
        Dim lcColor As String
        Dim lnColor As Color
        Dim lniColor As Integer
        Dim lnCodLinha As Integer
        ' ****************************************************
        If Me.edtDescricao.Text = "" Then
            MsgBox("Favor Informar uma Descrição.")
            Exit Sub
        End If
        ' Same version check as in Alterar: empty or non-numeric text throws, and 0 or less is
        ' refused.
        If CType(_lnCodVersao, Double) <= 0 Then
            MsgBox("Erro: Código Versão não informado.")
            Exit Sub
        End If
        If Not IsNothing(cmbboxClr.SelectedItem) Then
            lcColor = cmbboxClr.SelectedItem.ToString
        Else
            lcColor = cmbboxClr.Text
        End If
        lnColor = Color.FromName(lcColor)
        lniColor = RGB(lnColor.R, lnColor.G, lnColor.B)
        ' ======================================================================
        If Not IsNothing(cmbboxLPs.SelectedItem) Then
            lnCodLinha = CType(cmbboxLPs.SelectedItem.Value, Integer)
        Else
            lcColor = cmbboxLPs.Text
        End If
        If chkLPLink.Checked = True AndAlso Not IsNothing(cmbboxLPs.SelectedItem) Then
            Dim loLP As Geral.ListBoxItem = CType(cmbboxLPs.SelectedItem, Geral.ListBoxItem)
            lnCodLinha = CType(loLP.Value, Integer)
        End If
        Dim lcConstrains As String
        ' Same mapping as in Alterar: only "Início-Fim" gives StartEnd.
        lcConstrains = "EndStart"
        If cbxTipoRelacionamento.Text = "Início-Fim" Then
            lcConstrains = "StartEnd"
        End If
        If cbxTipoRelacionamento.Text = "Fim-Início" Then
            lcConstrains = "EndStart"
        End If

        ' The returned package code is stored through CodPacote. A negative code is treated as
        ' failure two lines below.
        CodPacote = LinhaDeBalanco.InsertLinhaDeProducao(_lnCodEmpresa, _lnCodObra, _lnCodGrupoLB, _lnCodVersao, "-1", lniColor, 0, DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToInt32(Me.edtPosicao.Value), Convert.ToDouble(Me.edtDurcaoPacotes.Value), Convert.ToDouble(Me.edtDuracaoPacoteEst.Value), Convert.ToDouble(Me.edtPeso.Value), Convert.ToInt32(Me.edtFatorDificuldade.Value), Convert.ToInt32(Me.edtQtdEquipes.Value), GetArrayLocais(), Convert.ToInt32(Me.edtAtrasoEntreSsequencia.Value), Me.edtDescricao.Text, Convert.ToDouble(Me.edtPercentualRealizado.Value / 100), Convert.ToInt32(Me.edtPontoDePedido.Value), Convert.ToInt32(Me.edtAtrasoEntreEquipes.Value), Convert.ToDouble(Me.edtValorRealizado.Value), Me.edtObservacoes.Text, Nothing, Nothing, Nothing, lnCodLinha, Convert.ToInt32(Me.edtBuffer.Value), lcConstrains)
        Call LinhaDeBalanco.InsereLinhaDeProducaoGrid(loGantt, CodPacote, 0)
        ' A negative code raises an exception, so the dialog is not closed with OK.
        If CodPacote < 0 Then
            Throw New Exception("Erro na inclusão da Linha de Produção. Função : InsertLinhaDeProducao")
        End If
        ' atualiza o valor da linha de produção
        CodLinhaDeProducao = CodPacote
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub
    '*****************************************************************************
    Private Sub ComboBox3_DrawItem(sender As Object, e As DrawItemEventArgs) Handles cmbboxClr.DrawItem
        ' Owner-drawn colour item: the colour name in black Arial 9 at the item's left edge, then
        ' a rectangle filled with that colour, starting 110 pixels to the right and inset 5 pixels
        ' from the top and bottom.
        Dim loGraphics As Graphics = e.Graphics
        Dim lloBounds As Rectangle = e.Bounds
        ' Index is -1 when there is no item to paint, so nothing is drawn.
        If e.Index < 0 Then
            Exit Sub
        End If
        Dim lcDesc As String = CType(sender, ComboBox).Items(e.Index).ToString
        Dim loFont As Font = New Font("Arial", 9, FontStyle.Regular)
        Dim loColor As Color = Color.FromName(lcDesc)
        Dim loBrush As New SolidBrush(loColor)
        loGraphics.DrawString(lcDesc, loFont, Brushes.Black, lloBounds.X, lloBounds.Top)
        loGraphics.FillRectangle(loBrush, lloBounds.X + 110, lloBounds.Y + 5, lloBounds.Width - 10, lloBounds.Height - 10)
    End Sub
    '*****************************************************************************
    Private Sub LoadColors()
        ' Lists the names of Color's public static properties in both colour combos. Each listed
        ' name is one Color.FromName accepts, which is what the draw handlers, the preview panel
        ' and the save methods depend on.
        Dim arrayList As New ArrayList()
        Dim type As Type = GetType(System.Drawing.Color)
        Dim properties() As Reflection.PropertyInfo = type.GetProperties(Reflection.BindingFlags.DeclaredOnly Or _
            Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
        For Each p As Reflection.PropertyInfo In properties
            cmbboxClr.Items.Add(p.Name)
            cmbboxClr2.Items.Add(p.Name)
        Next p
    End Sub
    '**************************************************************************
    Private Sub edtPosicao_ValueChanged(sender As Object, e As EventArgs) Handles edtPosicao.ValueChanged
    End Sub
    Private Sub lbPosicao_Click(sender As Object, e As EventArgs) Handles lbPosicao.Click

    End Sub
    Private Sub edtRealizado_ValueChanged(sender As Object, e As EventArgs) Handles edtPercentualRealizado.ValueChanged

    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click

    End Sub

    ''' <summary>
    ''' Handles both colour combos. For cmbboxClr it runs together with ComboBox3_DrawItem, which
    ''' paints the same content into the same bounds.
    ''' </summary>
    Private Sub cmbboxClr2_DrawItem(sender As Object, e As DrawItemEventArgs) Handles cmbboxClr.DrawItem, cmbboxClr2.DrawItem
        Dim loGraphics As Graphics = e.Graphics
        Dim lloBounds As Rectangle = e.Bounds
        If e.Index < 0 Then
            Exit Sub
        End If
        Dim lcDesc As String = CType(sender, ComboBox).Items(e.Index).ToString
        Dim loFont As Font = New Font("Arial", 9, FontStyle.Regular)
        Dim loColor As Color = Color.FromName(lcDesc)
        Dim loBrush As New SolidBrush(loColor)
        loGraphics.DrawString(lcDesc, loFont, Brushes.Black, lloBounds.X, lloBounds.Top)
        loGraphics.FillRectangle(loBrush, lloBounds.X + 110, lloBounds.Y + 5, lloBounds.Width - 10, lloBounds.Height - 10)
    End Sub
    ' ==========================================================================================

    Private Sub cmbboxClr_DropDown(sender As Object, e As EventArgs) Handles cmbboxClr.DropDown

    End Sub

    Private Sub cmbboxClr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbboxClr.SelectedIndexChanged
        ' Previews the chosen colour in Panel2, the panel LayOutAlteraPacote also sets from the
        ' stored colour.
        Dim lcColor As String = cmbboxClr.SelectedItem.ToString
        Panel2.BackColor = Color.FromName(lcColor)
    End Sub

    Private Sub chkLPLink_CheckedChanged(sender As Object, e As EventArgs) Handles chkLPLink.CheckedChanged
        ' The package picker and buffer editor are usable only while the link option is checked.
        ' Both are read by Incluir and Alterar regardless of that state.
        cmbboxLPs.Enabled = chkLPLink.Checked
        edtBuffer.Enabled = chkLPLink.Checked
    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub edtQtdEquipes_ValueChanged(sender As Object, e As EventArgs) Handles edtQtdEquipes.ValueChanged
        ' Any change to the team count ticks link creation. This also fires when
        ' LayOutAlteraPacote loads QTD_EQUIPES, which is why frmPacote_Load clears the box again.
        chkCriarLinks.Checked = True
    End Sub
    '===================================================================
    Private Sub Button4_Click(sender As Object, e As EventArgs)

    End Sub
    '===================================================================
    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub
    '===================================================================
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        loChkLocaisChecked(True)

    End Sub
    ''' <summary>
    ''' Sets the checked state of every top-level node in lochkLocais; Button5 checks them all and
    ''' Button6 clears them all.
    ''' </summary>
    Private Sub loChkLocaisChecked(ByVal lbCheked As Boolean)
        If lochkLocais.Nodes.Count = 0 Then
            Exit Sub
        End If
        For lni As Integer = 0 To lochkLocais.Nodes.Count - 1
            lochkLocais.Nodes(lni).Checked = lbCheked
        Next
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        loChkLocaisChecked(False)
    End Sub

    ''' <summary>
    ''' Node the user started dragging, captured in lochkLocais_ItemDrag.
    ''' </summary>
    Dim dragNode As Telerik.WinControls.UI.RadTreeNode = Nothing

    Private Sub lochkLocais_DragOver(sender As Object, e As DragEventArgs) Handles lochkLocais.DragOver

    End Sub

    Private Sub lochkLocais_ItemDrag(sender As Object, e As Telerik.WinControls.UI.RadTreeViewEventArgs) Handles lochkLocais.ItemDrag
        dragNode = e.Node
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Call SubirLocal_Click()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Call BaixarLocal_Click()
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Call InverterLocais()
    End Sub

    Private Sub InverterLocais()

        ' With no nodes this declares nodes(-1), an empty array, which is valid in VB, so the
        ' count check below can come after it.
        Dim nodes(lochkLocais.Nodes.Count - 1) As Telerik.WinControls.UI.RadTreeNode

        If lochkLocais.Nodes.Count = 0 Then
            Exit Sub
        End If
        ' Reverses the node order. The nodes are copied out, the tree is cleared, and each node is
        ' re-inserted at index 0. For example, A, B, C becomes C, B, A.
        lochkLocais.Nodes.CopyTo(nodes, 0)
        lochkLocais.Nodes.Clear()
        For i As Integer = 0 To nodes.Length - 1
            lochkLocais.Nodes.Insert(0, nodes(i))
        Next
    End Sub
    ' ==========================================================================
    Dim loMatrizLocais() As Integer
    ''' <summary>
    ''' UNIQUEIDLOCAL of each child package's location, filled by LayOutAlteraPacote in child-row
    ''' order.
    ''' </summary>
    Dim loMatrizLocaisComPacotes() As Integer
    Dim loMatrizLocaisSelecionados() As Integer
    ' ====================================================================
    Private Function GetArrayLocais() As Integer()
        Dim TamArray() As Integer
        Dim nTam As Integer
        nTam = lochkLocais.CheckedNodes.Count
        ReDim TamArray(nTam - 1)
        For lni As Integer = 0 To lochkLocais.CheckedNodes.Count - 1
            TamArray(lni) = CType(lochkLocais.CheckedNodes(lni).Value, Integer)
        Next
        Return TamArray

    End Function
    ' ************************************************************************************
    Private Sub SubirLocal_Click()
        If lochkLocais.Nodes.Count = 0 Then
            Exit Sub
        End If
        If lochkLocais.Nodes.Count = 0 Then
            Exit Sub
        End If
        If lochkLocais.SelectedNode IsNot Nothing Then
            If lochkLocais.SelectedNode.PrevNode IsNot Nothing Then
                Dim loNode As Telerik.WinControls.UI.RadTreeNode = CType(lochkLocais.SelectedNode.Clone(), Telerik.WinControls.UI.RadTreeNode)
                loNode.Value = lochkLocais.SelectedNode.Value
                lochkLocais.Nodes.Insert(lochkLocais.SelectedNode.Index - 1, loNode)
                lochkLocais.SelectedNode.Remove()
            End If
            lochkLocais.SelectedNode = lochkLocais.SelectedNode.PrevNode
        End If
    End Sub
    ''' <summary>
    ''' Moves the selected node down one place. The clone is inserted at Index + 2 because the
    ''' original still occupies its slot. For example, with A, B, C and A selected, the clone goes
    ''' to index 2 (A, B, A', C), and removing A leaves B, A', C.
    ''' </summary>
    Private Sub BaixarLocal_Click()
        Try
            If lochkLocais.SelectedNode Is Nothing Then
                Exit Sub
            End If
            Dim loNode As Telerik.WinControls.UI.RadTreeNode = CType(lochkLocais.SelectedNode.Clone(), Telerik.WinControls.UI.RadTreeNode)
            loNode.Value = lochkLocais.SelectedNode.Value
            If lochkLocais.SelectedNode.NextNode IsNot Nothing Then
                lochkLocais.Nodes.Insert(lochkLocais.SelectedNode.Index + 2, loNode)
                lochkLocais.SelectedNode.Remove()
            End If
            ' Re-selects the moved clone by matching its Value against the next one or two nodes
            ' after the current selection.
            If lochkLocais.SelectedNode.NextNode IsNot Nothing Then
                If lochkLocais.SelectedNode.NextNode.NextNode IsNot Nothing Then
                    If loNode.Value = lochkLocais.SelectedNode.NextNode.NextNode.Value Then
                        lochkLocais.SelectedNode = lochkLocais.SelectedNode.NextNode.NextNode
                    End If
                End If
                If IsNothing(lochkLocais.SelectedNode.NextNode.Value) Then
                    Exit Sub
                End If
                If loNode.Value = lochkLocais.SelectedNode.NextNode.Value Then
                    lochkLocais.SelectedNode = lochkLocais.SelectedNode.NextNode
                End If
            End If
        Catch ex As Exception
            ' Any error while moving is shown as a message box with only its message.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub
    Private Sub edtDurcaoPacotes_ValueChanged(sender As Object, e As EventArgs) Handles edtDurcaoPacotes.ValueChanged
        ' Only in edit mode does editing the duration clear the option. During LayOutAlteraPacote
        ' the flag is still False, and frmPacote_Load re-checks the box afterwards, so only user
        ' edits count.
        If _lgModoUpdate = True Then
            chkNaoAlterarDuracaoPacotes.Checked = False
        End If

    End Sub

    ' =================================================================================================
    ' aba de equipe_pacote
    ' =================================================================================================
    Private Sub GetEquipe()
        ' Binds the grid to the estimate rows returned for this package; it is reloaded on every
        ' tab entry and after each deletion.
        Me.RadGridEquipe.DataSource = Geral.GetDataEquipePacote(CodEmpresa, CodObra, CodVersao, CodPacote)
    End Sub

    Private Sub TabPage3_Enter(sender As Object, e As EventArgs) Handles tpEstimativaMO.Enter
        Call GetEquipe()
    End Sub

    Private Sub RadGridEquipe_Click(sender As Object, e As EventArgs) Handles RadGridEquipe.Click

    End Sub

    ''' <summary>
    ''' Saves an edited QUANTIDADE at once through UpdateEstimativaMO. CODIGO and QUANTIDADE are
    ''' read from the first selected row through its ViewInfo, not from e.Row, with "1" passed
    ''' before the function code. Edits to other columns, or with no row selected, are ignored.
    ''' </summary>
    Private Sub RadGridEquipe_CellValueChanged(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridEquipe.CellValueChanged
        If IsNothing(RadGridEquipe.SelectedRows) Then
            Exit Sub
        End If
        If RadGridEquipe.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        If e.Column.Name <> "QUANTIDADE" Then
            Exit Sub
        End If
        Dim losel As Telerik.WinControls.UI.GridViewRowInfo
        Dim increment As Integer
        increment = RadGridEquipe.SelectedRows(0).Index
        Dim lnCodigo As String = RadGridEquipe.SelectedRows(0).ViewInfo.Rows(increment).Cells("CODIGO").Value
        Dim lnQtd As Double = RadGridEquipe.SelectedRows(0).ViewInfo.Rows(increment).Cells("QUANTIDADE").Value
        Dim lcStatus As String = ""
        If LinhaDeBalanco.UpdateEstimativaMO(_lnCodEmpresa, _lnCodObra, CodPacote, _lnCodVersao, "1", lnCodigo, lnQtd, lcStatus) Then
            If e.Column.Name = "QUANTIDADE" Then
                ' The histogram form is refreshed only if it currently exists, so an open chart
                ' reflects the new quantity.
                If LinhaDeBalanco.ofrmGraficoHistoMO IsNot Nothing Then
                    LinhaDeBalanco.ofrmGraficoHistoMO.RefreshData()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected package's labour estimate to every non-group package (GRUPO = 0) with
    ''' the same company, site and version whose CODPACOTEMAE is CodLinhaDeProducao. For each such
    ''' package and each function in FUNCOESOBRA, it inserts or updates one EQUIPEESTIMATIVA row.
    ''' The quantity is the selected package's quantity for that function, or 0 when it has none.
    ''' </summary>
    Private Function AplicarParaTodosOsPacotes() As Boolean
        Try
            Dim lc_sql As String
            ' The codes are embedded as text literals with single quotes doubled and held in
            ' VARCHAR(20) variables. The LEFT OUTER JOIN to ALOCAIS does not reduce the package
            ' rows selected. Inserted rows get USUARIO '1', empty ANOTACOES and getdate(); updates
            ' also blank ANOTACOES.
            lc_sql = " DECLARE  " & _
                                  "                                                                         @OBRA VARCHAR(20) = '" & Replace(_lnCodObra, "'", "''") & "', " & _
                                  "                                                        @CODLOCALGRUPO VARCHAR(20) = '" & Replace(_lnCodGrupoLB, "'", "''") & "',  " & _
                                  "                                              @EMPRESA VARCHAR(20) = '" & Replace(_lnCodEmpresa, "'", "''") & "',   " & _
                                  "                                                     @CODVERSAO VARCHAR(20) = '" & Replace(_lnCodVersao, "'", "''") & "', " & _
                                  "                                                    @CODPACOTEMAE VARCHAR(20) = '" & Replace(CodLinhaDeProducao, "'", "''") & "', " & _
                                  "                                                  @CODPACOTE VARCHAR(20) , " & _
                                  "                                                   @CODFUNCAO VARCHAR(20) , " & _
                                  "                                                   @CODPACOTESELECIONADO  VARCHAR(20) = '" & Replace(_lnCodPacote, "'", "''") & "', " & _
                                  "                                       @QUANTIDADE FLOAT " & _
                                  "                           " & _
                                  "                                                                                                               " & _
                                  "                                                                                                                                                 DECLARE  " & _
                                  "                                                                             csLOOPX CURSOR FOR " & _
                                  "                                                                SELECT " & _
                                  "                                                                                       PACOTES.CODIGO " & _
                                  "                                                                                     FROM " & _
                                  "                                                                                       LINHASDEPRODUCAO PACOTES " & _
                                  "                                                         LEFT OUTER JOIN " & _
                                  "                                                                     (SELECT " & _
                                  "                                                                             OBRA, " & _
                                  "                                                                             UNIQUEIDLOCAL, " & _
                                  "                                                                       UNIQUEIDLOCALMAE, " & _
                                  "                                                                     DESCRICAO, " & _
                                  "                                                                            ID, " & _
                                  "                                                                                   NIVEL " & _
                                  "                                                                              FROM " & _
                                  "                                                                                    ALOCAIS " & _
                                  "                                                                               WHERE " & _
                                  "                                                                                 OBRA = @OBRA " & _
                                  "                                                                         AND " & _
                                  "                                                                                  UNIQUEIDLOCALMAE = @CODLOCALGRUPO)  ALOCAIS ON         " & _
                                  "                                                                                        (ALOCAIS.UNIQUEIDLOCAL = PACOTES.LOCAL " & _
                                  "                                                AND " & _
                                  "                                                    ALOCAIS.OBRA = PACOTES.OBRA)                                                                                  " & _
                                  "                                     " & _
                                  "                                                                                WHERE " & _
                                  "                                                                                   PACOTES.OBRA = @OBRA " & _
                                  "                                                                   And " & _
                                  "                                                                                  PACOTES.EMPRESA = @EMPRESA " & _
                                  "                                                              And " & _
                                  "                                                                                   PACOTES.CODVERSAO = @CODVERSAO " & _
                                  "                                                         And PACOTES.GRUPO = 0 " & _
                                  "                                                                  AND PACOTES.CODPACOTEMAE = @CODPACOTEMAE " & _
                                  " " & _
                                  " " & _
                                  "                                                                         OPEN csLOOPX; " & _
                                  "                                                                            " & _
                                  "                                                                                                  FETCH NEXT FROM csLOOPX INTO @CODPACOTE; " & _
                                  "                                                                                        WHILE (@@FETCH_STATUS <> -1) " & _
                                  "                                                              BEGIN " & _
                                  "                                                                                                                 " & _
                                  "                                                                                                      Declare  " & _
                                  "                                                                     csLOOPX2 CURSOR FOR " & _
                                  " 	SELECT " & _
                                  "                                                           FUNCOESOBRA.CODIGO, " & _
                                  "                                                                    ISNULL(QTDPACOTE.QUANTIDADE,0) AS QUANTIDADE " & _
                                  "                                        FROM " & _
                                  "                                                                     FUNCOESOBRA LEFT OUTER JOIN " & _
                                  "                                                           (SELECT CODFUNCAO, " & _
                                  "                                                                             QUANTIDADE FROM EQUIPEESTIMATIVA " & _
                                  "                                                 WHERE " & _
                                  "                                                                     EMPRESA = @EMPRESA " & _
                                  "                                                                       And " & _
                                  "                                                                      OBRA = @OBRA " & _
                                  "                                                                             And " & _
                                  "                                                                                     CODVERSAO = @CODVERSAO " & _
                                  "                                                                   And " & _
                                  "                                                                                      CODIGO = @CODPACOTESELECIONADO) QTDPACOTE " & _
                                  "                                                ON QTDPACOTE.CODFUNCAO = FUNCOESOBRA.CODIGO " & _
                                  "                                                                                                                                                                                                                                                     " & _
                                  "                                                                                                           " & _
                                  "                                          " & _
                                  " " & _
                                  "                                      " & _
                                  " " & _
                                  "                                                                                OPEN csLOOPX2; " & _
                                  "                                                                            " & _
                                  "                                                                                   FETCH NEXT FROM csLOOPX2 INTO @CODFUNCAO,@QUANTIDADE; " & _
                                  "                                                                         WHILE (@@FETCH_STATUS <> -1) " & _
                                  "                                                               BEGIN " & _
                                  "                                                                                                                                                   " & _
                                  "                                 If Not EXISTS(SELECT 1 FROM EQUIPEESTIMATIVA WHERE EMPRESA = @EMPRESA  " & _
                                  "                                       And OBRA = @OBRA  " & _
                                  "                                                                         And CodVersao = @CODVERSAO  " & _
                                  "                                                                     And Codigo = @CODPACOTE  " & _
                                  "                                             And CODFUNCAO = @CODFUNCAO) " & _
                                  "                                           BEGIN   " & _
                                  "                                             INSERT INTO EQUIPEESTIMATIVA " & _
                                  "                                ([EMPRESA] " & _
                                  "                                          ,[OBRA] " & _
                                  "                                         ,[USUARIO] " & _
                                  "                                    ,[ANOTACOES] " & _
                                  "                                        ,[DATA_INCLUSAO] " & _
                                  "                                       ,[CODVERSAO] " & _
                                  "                                                                   ,[Codigo] " & _
                                  "                                                                 ,[CODFUNCAO] " & _
                                  "                                                                  ,[QUANTIDADE]) " & _
                                  "                                                  VALUES   " & _
                                  "                                                      (@EMPRESA  " & _
                                  "                                                ,@OBRA " & _
                                  "                                                                                ,'1' " & _
                                  "                                                                               ,'' " & _
                                  "                                                                               ,getdate()  " & _
                                  "                                                                               ,@CODVERSAO " & _
                                  "                                                                               ,@CODPACOTE " & _
                                  "                                                                               ,@CODFUNCAO " & _
                                  "                                                                               ,@QUANTIDADE) " & _
                                  "                                           END  " & _
                                  "                                           ELSE   " & _
                                  "                                           BEGIN     " & _
                                  "                                   " & _
                                  "                                UPDATE [dbo].[EQUIPEESTIMATIVA] " & _
                                  "                   SET " & _
                                  "                                           [QUANTIDADE] = @QUANTIDADE " & _
                                  "                                          ,[ANOTACOES] = ''  " & _
                                  "     WHERE  EMPRESA = @EMPRESA  " & _
                                  "                                                        And OBRA = @OBRA  " & _
                                  "                                                        And CodVersao = @CODVERSAO  " & _
                                  "                                                    And Codigo = @CODPACOTE " & _
                                  "                           And CODFUNCAO = @CODFUNCAO               " & _
                                  "                           " & _
                                  " " & _
                                  "                                                               END  " & _
                                  "                                                          " & _
                                  "                                            " & _
                                  "                                                                                  FETCH NEXT FROM csLOOPX2 INTO @CODFUNCAO,@QUANTIDADE;" & _
                                  "               " & _
                                  "                             END    " & _
                                  "                                                             " & _
                                  "                                                                " & _
                                  "                               " & _
                                  "                                                          " & _
                                  "  " & _
                                  " " & _
                                  "                                          CLOSE csLOOPX2;         " & _
                                  "                                           DEALLOCATE csLOOPX2; " & _
                                  "       " & _
                                  "                                                                " & _
                                  "                        " & _
                                  "                                        " & _
                                  "                            " & _
                                  "                                                       FETCH NEXT FROM csLOOPX INTO @CODPACOTE; " & _
                                  "                             END                   " & _
                                  " " & _
                                  "               " & _
                                  "                             CLOSE csLOOPX; " & _
                                  "                                           DEALLOCATE csLOOPX; " & _
                                  "                           "
            ' The returned value is not inspected. The completion message follows any call that
            ' does not throw.
            Dim lnEr As Integer = api.api_soldelix_executequery(lc_sql)
            MessageBox.Show("Processo Concluído", "Si LB", MessageBoxButtons.OK)
            Return True
        Catch ex As Exception
            ' Errors go to Geral.TratamentoDeErros and the function returns False; the button
            ' handler does not look at the result.
            Geral.TratamentoDeErros(ex.Message)
            Return False
        End Try
    End Function

    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles btnAplicarParaTodos.Click
        ' Disabled while the batch runs so it cannot be started twice.
        btnAplicarParaTodos.Enabled = False
        AplicarParaTodosOsPacotes()
        btnAplicarParaTodos.Enabled = True

    End Sub

    ''' <summary>
    ''' Deletes through DeleteFuncoesObra using only the CODIGO of the first selected row, then
    ''' reloads the grid if the helper reports success.
    ''' </summary>
    Private Sub RadButton2_Click(sender As Object, e As EventArgs) Handles RadButton2.Click
        Dim loSel As Telerik.WinControls.UI.GridViewRowInfo
        Dim increment As Integer
        If RadGridEquipe.SelectedRows.Count = 0 Then Exit Sub
        increment = RadGridEquipe.SelectedRows(0).Index
        Dim lnCodigo As String = RadGridEquipe.SelectedRows(0).ViewInfo.Rows(increment).Cells("CODIGO").Value
        If LinhaDeBalanco.DeleteFuncoesObra(lnCodigo) Then
            Call GetEquipe()
        End If
    End Sub
End Class
