''' <summary>
''' Lets the user create a work entry (OBRAS) for one company, or rename an existing one, and choose
''' which of the company's users are linked to it. Before showing the form, the caller sets pcModo
''' and CodEmpresa, and also CodObra and NomeObra when editing; any mode other than "Incluir" is
''' treated as an edit. On load, a checked list is filled from a single query. The action button
''' saves the name through LinhaDeBalanco and then rewrites the OBRASUSUARIO link rows. The _lbSalvo
''' flag carries the result back to the click handler, which closes with DialogResult.OK only when
''' the name was saved.
''' </summary>
Public Class frmObra
    Private _lnCodEmpresa As Integer
    Private _pcModo As String
    Private _lnCodObra As String
    Private _lcNomeObra As String
    Private _lbSalvo As Boolean

    Public Property pcModo As String
        Set(value As String)
            _pcModo = value
        End Set
        Get
            Return _pcModo
        End Get
    End Property
    Public Property CodEmpresa As Integer
        Set(value As Integer)
            _lnCodEmpresa = value
        End Set
        Get
            Return _lnCodEmpresa
        End Get
    End Property
    Public Property CodObra As String
        Set(value As String)
            _lnCodObra = value
        End Set
        Get
            Return _lnCodObra
        End Get
    End Property
    Public Property NomeObra As String
        Set(value As String)
            _lcNomeObra = value
        End Set
        Get
            Return _lcNomeObra
        End Get
    End Property
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnForm.Click
        ' The flag is reset on each click, so a blank name or a failed save leaves the form open
        ' for another try.
        _lbSalvo = False
        If _pcModo = "Incluir" Then
            Incluir()
        Else
            Alterar()
        End If
        If Not _lbSalvo Then
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Incluir()
        If edtDescricao.Text = "" Then
            MsgBox("Favor Informar Nome Obra")
        Else
            Dim lcNomeObra As String = edtDescricao.Text
            ' The user links are inserted only after the work entry exists, because in include
            ' mode InsertUsuarios finds the new entry by its latest DTINC.
            If LinhaDeBalanco.InsertObra(_lnCodEmpresa, lcNomeObra) = True Then
                _lbSalvo = True
                InsertUsuarios()
            End If
        End If
    End Sub
    Private Sub Alterar()
        If edtDescricao.Text = "" Then
            MsgBox("Favor Informar Nome Obra")
        Else
            Dim lcNomeObra As String = edtDescricao.Text
            If LinhaDeBalanco.UpdateObra(_lnCodEmpresa, _lnCodObra, lcNomeObra) = True Then
                _lbSalvo = True
                ' The links are replaced in two steps: all rows for this company and work are
                ' deleted, then the checked users are reinserted. If the delete throws, the old
                ' links stay and no insert is tried.
                If DeleteUsuariosObra() Then
                    InsertUsuarios()
                End If
            End If
        End If
    End Sub
    Private Function DeleteUsuariosObra()
        Try
            Dim lcSql As String
            Dim lc As New SqlClient.SqlCommand
            Dim r As Integer

            ' CLng(Val(...)) turns the string code into a number, so "12" becomes 12 and
            ' non-numeric text becomes 0.
            lcSql = " 
                    DELETE FROM OBRASUSUARIO 
                    WHERE
                     EMPRESA = " & _lnCodEmpresa & "
                    AND
                     OBRA = " & CLng(Val(_lnCodObra)) & "
                "
            ' The row count r is not used; success here only means no exception was raised.
            r = api_pcp_executequery(lcSql)
            DeleteUsuariosObra = True
        Catch ex As Exception
            Geral.TratamentoDeErros(ex.Message)
            DeleteUsuariosObra = False
        End Try
    End Function
    Private Sub frmObra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadForm()
    End Sub
    Private Sub LoadForm()
        If _pcModo = "Incluir" Then
            btnForm.Text = "Incluir"
        Else
            btnForm.Text = "Alterar"
            edtDescricao.Text = _lcNomeObra
        End If
        GetUsuarios()
    End Sub
    Private Sub GetUsuarios()
        ' Only users linked to the company through EMPRESASUSUARIO are listed. The LEFT JOIN sets
        ' CHECKED to 1 for those who already have a row for this work in OBRASUSUARIO.
        Dim lcSql As String = "
        DECLARE @EMPRESA AS INTEGER = " & _lnCodEmpresa & ",
        @OBRA AS INTEGER = " & CLng(Val(_lnCodObra)) & "

        SELECT USUARIOS.USUARIO,
               USUARIOS.NOME,
	           CASE  
	             WHEN ISNULL(OBRA.USUARIO,0) <> 0 THEN 1 ELSE 0
	           END CHECKED
        FROM 
          USUARIOS
          LEFT OUTER JOIN
              (SELECT USUARIO FROM OBRASUSUARIO 
	           WHERE EMPRESA = @EMPRESA AND OBRA = @OBRA) OBRA ON OBRA.USUARIO = USUARIOS.USUARIO
         WHERE USUARIOS.USUARIO IN 
               (SELECT USUARIO FROM EMPRESASUSUARIO WHERE EMPRESA = @EMPRESA)"
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim lnCheked As Boolean

        chklistUsuarios.Items.Clear()
        chklistUsuarios.DisplayMember = "Nome"

        dt = api_pcp_query(lcSql)

        For Each dr In dt.Rows
            ' In include mode every user starts checked; in edit mode the box mirrors the stored
            ' link.
            If _pcModo = "Incluir" Then
                lnCheked = True
            Else
                If dr.Item("CHECKED") = 1 Then
                    lnCheked = True
                Else
                    lnCheked = False
                End If
            End If
            chklistUsuarios.Items.Add(New ItemUsuario(dr("USUARIO"), dr("NOME")), lnCheked)
        Next
    End Sub
    ''' <summary>
    ''' ToString returns Nome so the list shows the name, while Codigo is kept for building the
    ''' insert.
    ''' </summary>
    Private Class ItemUsuario
        Friend Nome As String
        Friend Codigo As Integer
        Public Overrides Function ToString() As String
            Return Nome
        End Function
        Public Sub New(ByVal pCodigo As Integer, ByVal pNome As String)

            Codigo = pCodigo
            Nome = pNome

        End Sub
    End Class

    Private Function InsertUsuarios()
        If chklistUsuarios.CheckedItems.Count = 0 Then
            Exit Function
        End If
        Try
            Dim lcSql, lcCodObra, lcValues As String
            Dim lc As New SqlClient.SqlCommand
            Dim i, r As Integer
            Dim lcItemUsuario As ItemUsuario

            lcValues = ""
            For i = 0 To chklistUsuarios.Items.Count - 1

                If chklistUsuarios.GetItemChecked(i) = True Then
                    lcItemUsuario = CType(chklistUsuarios.Items(i), ItemUsuario)
                    ' Each checked user adds a tuple with a trailing comma. For example, users 3
                    ' and 7 give "(@EMPRESA,@OBRA,3,getdate()),(@EMPRESA,@OBRA,7,getdate()),".
                    lcValues = lcValues & "(@EMPRESA,@OBRA," & lcItemUsuario.Codigo & ",getdate()),"
                End If
            Next
            ' This strips the final comma. The Count check above guarantees at least one tuple, so
            ' the length is never zero here.
            lcValues = lcValues.Substring(0, lcValues.Length - 1)

            If _pcModo = "Incluir" Then
                ' In include mode the new code is not known locally, so @OBRA is set from the
                ' company's entry with the most recent DTINC.
                lcCodObra = "(SELECT OBRA FROM OBRAS WHERE EMPRESA = @EMPRESA AND DTINC = (SELECT MAX(DTINC) FROM OBRAS WHERE EMPRESA = @EMPRESA))"
            Else
                ' In edit mode the numeric code is converted into the string that is spliced into
                ' SET @OBRA.
                lcCodObra = CLng(Val(_lnCodObra))
            End If

            lcSql = " 
                        DECLARE @OBRA AS INTEGER
                        DECLARE @EMPRESA AS INTEGER = " & _lnCodEmpresa & " 

                        SET @OBRA = " & lcCodObra & "

                        INSERT INTO OBRASUSUARIO (EMPRESA,OBRA,USUARIO,DTINC)
                        VALUES                           
            " & lcValues

            r = api_pcp_executequery(lcSql)
            InsertUsuarios = True
        Catch ex As Exception
            Geral.TratamentoDeErros(ex.Message)
            InsertUsuarios = False
        End Try
    End Function

    ''' <summary>
    ''' Closes without saving.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
