''' <summary>
''' Each button fills lbDados from scratch: it clears the list, writes a tab-separated header, then
''' adds one row per item, so only one result set is shown at a time.
''' </summary>
Public Class Form1
    ' Linq Linq é uma poderosa forma de consultas em coleções
    '* Consultando os dados conseguimos filtrar listas de objetos
    '* Utilizamos a Language Integrated Query (Linq)
    '* Podemos varrer uma lista de objetos por meio de foreach ou 

    ' Vamos criar a lista de estudantes
    Private Function GetEstudantes() As List(Of Estudante)
        'Temos que retornar o estudante da classe estudantes
        Return New List(Of Estudante)() From {
                                      New Estudante With {
                                           .EstudanteId = 1,
                                           .EstudanteNome = "Carla Mendes",
                                           .CursoId = 3,
                                           .EstudanteIdade = 18
                                      },
                                      New Estudante With {
                                           .EstudanteId = 2,
                                           .EstudanteNome = "Rui Valente",
                                           .CursoId = 1,
                                           .EstudanteIdade = 17
                                      },
                                      New Estudante With {
                                           .EstudanteId = 3,
                                           .EstudanteNome = "Inês Moura",
                                           .CursoId = 2,
                                           .EstudanteIdade = 16
                                      },
                                      New Estudante With {
                                           .EstudanteId = 4,
                                           .EstudanteNome = "Teresa Lopes",
                                           .CursoId = 1,
                                           .EstudanteIdade = 15
                                      },
                                      New Estudante With {
                                           .EstudanteId = 5,
                                           .EstudanteNome = "Nuno Pires",
                                           .CursoId = 2,
                                           .EstudanteIdade = 16
                                      },
                                      New Estudante With {
                                           .EstudanteId = 6,
                                           .EstudanteNome = "Lara Campos",
                                           .CursoId = 4,
                                           .EstudanteIdade = 16
                                      },
                                      New Estudante With {
                                           .EstudanteId = 7,
                                           .EstudanteNome = "Beatriz Neves",
                                           .CursoId = 1,
                                           .EstudanteIdade = 15
                                      },
                                      New Estudante With {
                                           .EstudanteId = 8,
                                           .EstudanteNome = "Vasco Pinto",
                                           .CursoId = 3,
                                           .EstudanteIdade = 17
                                      },
                                      New Estudante With {
                                           .EstudanteId = 9,
                                           .EstudanteNome = "Marta Rocha",
                                           .CursoId = 4,
                                           .EstudanteIdade = 16
                                      }
             }
    End Function 'fim do estudante

    ' Vamos criar a lista de Cursos
    Private Function GetCursos() As List(Of Curso)
        'temos de retornar cursos
        Return New List(Of Curso) From {
                                      New Curso With {
                                          .CursoId = 1,
                                          .CursoNome = "Química",
                                          .CursoDuracao = 12
                                          },
                                      New Curso With {
                                          .CursoId = 2,
                                          .CursoNome = "Português",
                                          .CursoDuracao = 12
                                          },
                                      New Curso With {
                                          .CursoId = 3,
                                          .CursoNome = "Biologia",
                                          .CursoDuracao = 10
                                          },
                                      New Curso With {
                                          .CursoId = 4,
                                          .CursoNome = "Fisica",
                                          .CursoDuracao = 6
                                          }
                                      }
    End Function 'Fim dos cursos

    ' *****************************************************************
    'Vamos chamar a lista da classe estudante
    Private Sub btnEstudantes_Click(sender As Object, e As EventArgs) Handles btnEstudantes.Click
        ' A fresh list is built on every click, so nothing done to it here carries over to the
        ' other buttons.
        Dim estudantes As List(Of Estudante) = GetEstudantes()

        'Vamos iterar a partir da função
        'Construir a query Linq
        Dim query = From estudante As Estudante In estudantes
                Select estudante

        'vamos dar um cabeçalho a dados
        lbDados.Items.Clear()
        lbDados.Items.Add("Id" & vbTab & "Nome" & vbTab & vbTab & "Idade" & vbTab & "Curso")

        ' The query is deferred and runs here; with no Where or Order By, rows come out in the
        ' order GetEstudantes lists them.
        For Each estudante As Estudante In query
            lbDados.Items.Add(estudante.EstudanteId.ToString() & vbTab & estudante.EstudanteNome & vbTab & estudante.EstudanteIdade.ToString() & vbTab & estudante.CursoId.ToString())
        Next
    End Sub

    ' ************************************************************
    'Agora para a lista da classe Curso
    Private Sub btnCursos_Click(sender As Object, e As EventArgs) Handles btnCursos.Click
        Dim cursos As List(Of Curso) = GetCursos()

        'Iterando os cursos e Construir a query Linq
        Dim query = From curso As Curso In cursos
                Select curso

        ' Vamos exibir os items com um Foreach
        'vamos dar um cabeçalho a dados
        lbDados.Items.Clear()
        lbDados.Items.Add("Id" & vbTab & "Nome" & vbTab & vbTab & "Duraçao")

        For Each curso As Curso In query
            lbDados.Items.Add(curso.CursoId.ToString + vbTab + curso.CursoNome + vbTab + vbTab + curso.CursoDuracao.ToString)
        Next

    End Sub
    ' ******************************************************************************
    ' Filtrar os alunos por curso
    Private Sub btnFiltrarAlunosPorCurso_Click(sender As Object, e As EventArgs) Handles btnFiltrarAlunosPorCurso.Click
        Dim estudantes As List(Of Estudante) = GetEstudantes()


        ' InputBox returns an empty string when the user presses Cancel or clears the box; "1" is
        ' the suggested value, and 800, 400 position the box on screen.
        Dim cursoId As String = InputBox("Informe o Id do Curso ", "Filtrar por Curso", "1", 800, 400)

        'Vamos verificar se o usuário digitou o Id do Curso para filtrar
        If String.IsNullOrEmpty(cursoId) Then
            ' The check comes before Clear, so on cancel the list keeps whatever it showed before.
            MessageBox.Show("Operação Cancelada..", "Cancelada")
            Return
        End If

        ' Antes de filtrar vamos ITERAR sobre o estudante
        Dim query = From estudante As Estudante In estudantes
                Where estudante.CursoId.ToString = cursoId
                Select estudante


        ' The header is written even when nothing matches, so a course id no student has leaves
        ' only the header row.
        lbDados.Items.Clear()
        lbDados.Items.Add("Id" & vbTab & "Nome" & vbTab & vbTab & "Idade" & vbTab & "Curso")
        For Each estudante As Estudante In query
            lbDados.Items.Add(estudante.EstudanteId.ToString() & vbTab & estudante.EstudanteNome & vbTab & estudante.EstudanteIdade.ToString() & vbTab & estudante.CursoId.ToString())
        Next ' Fim do estudante

    End Sub
    ''' <summary>
    ''' Shows the name and duration of the course whose id the user types.
    ''' </summary>
    Private Sub btnFiltrarCursos_Click(sender As Object, e As EventArgs) Handles btnFiltrarCursos.Click
        Dim cursos As List(Of Curso) = GetCursos()


        ' Same prompt and cancel handling as the student filter.
        Dim cursoId As String = InputBox("Informe o Id do Curso ", "Filtrar por Curso", "1", 800, 400)

        'Vamos verificar se o usuário digitou o Id do Curso para filtrar
        If String.IsNullOrEmpty(cursoId) Then
            MessageBox.Show("Operação Cancelada..", "Cancelada")
            Return
        End If

        ' Antes de filtrar vamos ITERAR sobre os cursos
        ' Para selecionar apenas alguns atributos de uma lista podemos 
        ' Construir tipos anonimos(nenhuma refletora a uma classe declarada)
        ' Definimos rótulo controlados por dois parametros, um para o nome
        ' do atributo que será selecionado e o outro que será sinalizáda após a clausula SELECT

        Dim query = (From curso As Curso In cursos
                    Where curso.CursoId.ToString = cursoId
                    Order By curso.CursoNome
                    Select CursoNome = curso.CursoNome,
               CursoDuracao = curso.CursoDuracao)

        ' OrderBy permite ordernar as informaçõe em forma crescente
        ' while o order Descending em forma decrescente
        ' Além de usar nome de propriedade para ordenar podemos usar expressões,
        ' Pois OrderBy aceita expressões lambda   .OrderBy(Function(curso) curso.CursoNome)

        ' Agora jà posso ITERAR cursos
        'vamos dar um cabeçalho a dados

        lbDados.Items.Clear()
        lbDados.Items.Add("Nome" & vbTab & vbTab & "Duraçao")

        ' Each row is an anonymous type holding only CursoNome and CursoDuracao, so the id is not
        ' available to display. The sample ids are unique, so at most one row appears and the
        ' Order By only matters if ids repeat.
        For Each curso In query
            lbDados.Items.Add(curso.CursoNome & vbTab & vbTab & curso.CursoDuracao.ToString)
        Next
    End Sub
    ' *************************************************************************
    ' Vamos combinar funções, cláusula SELECT MANY transforma dados de uma coleção
    ' em outra além de ela combinar os dados com opções de ordenados pela priemira
    ' coleção ou segunda
    Private Sub btnCombinarDados_Click(sender As Object, e As EventArgs) Handles btnCombinarDados.Click
        Dim estudantes As List(Of Estudante) = GetEstudantes()
        Dim cursos As List(Of Curso) = GetCursos()

        ' SelectMany pairs every student with every course (9 students × 4 courses = 36 pairs),
        ' and Where keeps only the pairs with equal CursoId, which makes this an inner join. Every
        ' sample student has a CursoId from 1 to 4, so 9 rows remain. A student whose CursoId
        ' matched no course would be left out entirely.
        Dim query =
            estudantes.SelectMany(Function(stu) cursos,
                Function(stu, cur) New With {
                    stu, cur
                }).
            Where(Function(par) par.stu.CursoId = par.cur.CursoId).
            Select(Function(par) New With {
                    par.stu, par.cur
                }).
            OrderBy(Function(s) s.stu.EstudanteNome)

        lbDados.Items.Clear()
        lbDados.Items.Add("Aluno" & vbTab & vbTab & vbTab & "Curso")
        ' OrderBy is a stable sort, so students with equal names keep their original list order.
        For Each par In query
            lbDados.Items.Add(par.stu.EstudanteNome & vbTab & vbTab & par.cur.CursoNome)
        Next
    End Sub
    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        ' On Yes, Application.Exit closes every open form and ends the message loop. On No, the
        ' form stays open unchanged.
        Dim sair As DialogResult = MessageBox.Show("Deseja Encerrar ?", "Encerrar", MessageBoxButtons.YesNo)
        If sair = DialogResult.Yes Then
            Application.Exit()
        End If
    End Sub
End Class 'Fim do Codigo Form1 
