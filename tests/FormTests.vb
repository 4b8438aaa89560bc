' Drives Form1 as a user would: clicks its buttons, reads lbDados and answers its dialogs.
' All tests stay in this one class, so xunit runs them one at a time (parallel WinForms tests
' abort Mono).
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' xunit builds a new FormTests for each test and disposes it afterwards, so every test starts
    ''' from a fresh form.
    ''' </summary>
    Private ReadOnly form As New Vbn_LINQ.Form1()

    Public Sub New()
        ' Showing the form creates its controls and makes it visible, which
        ' SairNoLeavesTheWindowAsItWas later checks.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ' Clicks a button of Form1 and answers the dialogs it opens, in turn: a dialog with a text box
    ' takes the next answer as typed text, then each dialog presses the button labelled by the next.
    ' Returns the captions of the dialogs answered.
    Private Function Press(button As String, ParamArray answers() As String) As List(Of String)
        Dim pending As New Queue(Of String)(answers)
        Dim captions As New List(Of String)
        Dim answered As Form = Nothing
        ' The dialogs are modal, so PerformClick below blocks until they close; this timer's ticks
        ' run inside their message loop and answer them from there.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Takes the most recently opened visible form other than Form1 and the dialog just
                ' answered, which may still be listed while it closes.
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f IsNot form AndAlso f IsNot answered AndAlso f.Visible)
                If dialog Is Nothing Then Return
                answered = dialog
                captions.Add(dialog.Text)
                ' Text boxes consume answers before the button label, so Press(button, "2", "OK")
                ' types 2 and then clicks OK.
                For Each box In dialog.Controls.OfType(Of TextBox)()
                    box.Text = pending.Dequeue()
                Next
                Dim label = pending.Dequeue()
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = label).PerformClick()
                ' Stopping when answers run out leaves any later dialog unanswered; with answers
                ' "", "OK", "OK" the prompt takes two and the following dialog the third.
                If pending.Count = 0 Then timer.Stop()
            End Sub
        ' With no answers no dialog is expected, so the timer never runs.
        If answers.Length > 0 Then timer.Start()
        CType(form.Controls(button), Button).PerformClick()
        timer.Dispose()
        ' Answers left over mean fewer dialogs opened than the test expected.
        Assert.Empty(pending)
        Return captions
    End Function

    Private Function Rows() As String()
        ' Rows are compared exactly as the form added them, tab characters included.
        Return CType(form.Controls("lbDados"), ListBox).Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub StartedProgramKeepsItsWindowOpen()
        Dim exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VbnLINQ.exe")
        Using program = Diagnostics.Process.Start("mono", """" & exe & """")
            ' A process still running after 5 seconds means the main window stayed open; it is
            ' killed so no program outlives the test.
            Dim ended = program.WaitForExit(5000)
            If Not ended Then program.Kill()
            Assert.False(ended)
        End Using
    End Sub

    <Fact>
    Public Sub ObterEstudantesListsTheNineStudentsInOrder()
        Press("btnEstudantes")
        Dim shown = Rows()
        Assert.Equal("Id" & vbTab & "Nome" & vbTab & vbTab & "Idade" & vbTab & "Curso", shown(0))
        ' Row 0 is the header; the first tab-separated field of each remaining row must run 1 to 9
        ' in order.
        Assert.Equal(Enumerable.Range(1, 9).Select(Function(i) i.ToString()), shown.Skip(1).Select(Function(r) r.Split(vbTab)(0)))
        Assert.Equal("3" & vbTab & "Inês Moura" & vbTab & "16" & vbTab & "2", shown(3))
    End Sub

    <Fact>
    Public Sub ObterCursosListsTheFourCourses()
        Press("btnCursos")
        Dim shown = Rows()
        ' The header plus four course rows.
        Assert.Equal(5, shown.Length)
        Assert.Equal("3" & vbTab & "Biologia" & vbTab & vbTab & "10", shown(3))
    End Sub

    <Fact>
    Public Sub FiltrarAlunosPorCursoListsTheStudentsOfTheCourse()
        Assert.Equal({"Filtrar por Curso"}, Press("btnFiltrarAlunosPorCurso", "2", "OK"))
        Assert.Equal({"Id" & vbTab & "Nome" & vbTab & vbTab & "Idade" & vbTab & "Curso",
                      "3" & vbTab & "Inês Moura" & vbTab & "16" & vbTab & "2",
                      "5" & vbTab & "Nuno Pires" & vbTab & "16" & vbTab & "2"}, Rows())
    End Sub

    <Fact>
    Public Sub FiltrarCursosShowsTheCourse()
        Assert.Equal({"Filtrar por Curso"}, Press("btnFiltrarCursos", "3", "OK"))
        Assert.Equal({"Nome" & vbTab & vbTab & "Duraçao", "Biologia" & vbTab & vbTab & "10"}, Rows())
    End Sub

    <Theory>
    <InlineData("btnFiltrarAlunosPorCurso", "OK")>
    <InlineData("btnFiltrarCursos", "Cancel")>
    Public Sub FilterWithoutAnAnswerIsCancelledAndKeepsTheList(button As String, label As String)
        Press("btnCursos")
        Dim before = Rows()
        ' An empty answer with either button leads to a second dialog, captioned Cancelada and
        ' closed with OK, and the list left by btnCursos must be unchanged.
        Assert.Equal({"Filtrar por Curso", "Cancelada"}, Press(button, "", label, "OK"))
        Assert.Equal(before, Rows())
    End Sub

    <Theory>
    <InlineData("btnFiltrarAlunosPorCurso", "Id" & vbTab & "Nome" & vbTab & vbTab & "Idade" & vbTab & "Curso")>
    <InlineData("btnFiltrarCursos", "Nome" & vbTab & vbTab & "Duraçao")>
    Public Sub FilterWithAnIdThatIsNotANumberShowsOnlyTheHeader(button As String, header As String)
        ' A non-numeric id still replaces the list, but with the header alone.
        Press(button, "abc", "OK")
        Assert.Equal({header}, Rows())
    End Sub

    <Fact>
    Public Sub CombinarDadosListsEachStudentWithTheirCourseByName()
        Press("btnCombinarDados")
        Dim shown = Rows()
        Assert.Equal(10, shown.Length)
        Assert.Equal("Beatriz Neves" & vbTab & vbTab & "Química", shown(1))
        Assert.Equal("Vasco Pinto" & vbTab & vbTab & "Biologia", shown(9))
        Dim names = shown.Skip(1).Select(Function(r) r.Split(vbTab)(0)).ToList()
        ' The rows must already be in ascending order of student name.
        Assert.Equal(names.OrderBy(Function(n) n), names)
    End Sub

    <Fact>
    Public Sub SairNoLeavesTheWindowAsItWas()
        Press("btnCursos")
        Dim before = Rows()
        Assert.Equal({"Encerrar"}, Press("btnSair", "No"))
        Assert.True(form.Visible)
        Assert.Equal(before, Rows())
    End Sub

    <Fact>
    Public Sub SairYesEndsTheProgram()
        ' Application.Run blocks in the form's message loop, so the click has to come from a tick
        ' inside it; the first tick stops the timer so it cannot fire again while Press waits.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   Press("btnSair", "Yes")
                               End Sub
        timer.Start()
        Application.Run(form)
        ' Answering Yes must close the form, which disposes it and lets Application.Run return.
        Assert.True(form.IsDisposed)
    End Sub
End Class
