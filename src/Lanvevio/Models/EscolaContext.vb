' Entity Framework context exposing the student, enrolment and course tables as queryable, savable
' sets.
Imports System.Data.Entity
Imports System.Web

Namespace Lanvevio.Models

Public Class EscolaContext : Inherits DbContext

        Public Property Alunos() As DbSet(Of Aluno)

        Public Property Matriculas() As DbSet(Of Matricula)

        Public Property Cursos() As DbSet(Of Curso)

    End Class
End Namespace
