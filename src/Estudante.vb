''' <summary>
''' Plain data record for a student, tied to a Curso only by holding the same CursoId value.
''' </summary>
Public Class Estudante
    Public Property EstudanteId As Integer
    Public Property EstudanteNome As String
    Public Property CursoId As Integer
    Public Property EstudanteIdade As Integer
End Class
