Imports ElreLor
Imports ElreLor.Geral

' Every form of the program opens with its resources; frmPrincipal opens in InicioTests.
Public Class FormulariosTests

    ''' <summary>
    ''' Opens every concrete form type in the program's two assemblies except the main window, and
    ''' collects each failure instead of stopping at the first, so one run reports every form that
    ''' fails to open.
    ''' </summary>
    <Fact>
    Public Sub CadaFormularioAbre()
        Dim loFalhas As New List(Of String)
        ' Dialogs answers any message box a form raises while it opens, so the loop does not block
        ' on one.
        Using d As New Dialogs()
            Dim loPrincipal = Inicia(d)
            Dim loObra = RegrasTests.NovaObra("Formularios " & GenerateRandomString(8))
            ' The new site becomes the current one before any form opens.
            gcCodObra = loObra("OBRA").ToString
            SetConfigObra(gcEmpresa, gcCodObra)
            Dim loTipos = {GetType(frmObra).Assembly, GetType(IxdaZo.frmPrincipal).Assembly}.SelectMany(Function(a) a.GetTypes()) _
                .Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso t IsNot GetType(IxdaZo.frmPrincipal)).ToList()
            ' Adding or removing a form type changes this count and fails the test here.
            Assert.Equal(36, loTipos.Count)
            For Each loTipo In loTipos
                Try
                    Using f As Form = Activator.CreateInstance(loTipo)
                        If TypeOf f Is FrmProgramacao Then
                            ' Filled before it shows, as frmPrincipal fills it.
                            With DirectCast(f, FrmProgramacao)
                                .CodEmpresa = 1
                                .CodObra = gcCodObraSoldeLix
                                .CodVersao = 1
                                .loGantt = New KS.Gantt.Gantt
                            End With
                        End If
                        f.Show()
                        ' DoEvents lets the form's load and first paint run before Close, so
                        ' errors raised there land in the catch below.
                        Application.DoEvents()
                        f.Close()
                    End Using
                Catch ex As Exception
                    ' Activator wraps constructor errors in a TargetInvocationException, so the
                    ' inner exception is recorded when there is one.
                    loFalhas.Add(loTipo.Name & ": " & If(ex.InnerException, ex).ToString)
                End Try
            Next
            loPrincipal.Close()
        End Using
        Assert.True(loFalhas.Count = 0, String.Join(vbLf, loFalhas))
    End Sub

End Class
