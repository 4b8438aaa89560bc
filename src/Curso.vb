''' <summary>
''' Plain data record for a course; Estudante points at one through a matching CursoId value.
''' </summary>
Public Class Curso
    Public Property CursoId As Integer
    Public Property CursoNome As String
    Public Property CursoDuracao As Integer
End Class
