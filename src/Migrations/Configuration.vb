' Migrations configuration for EscolaContext that turns off automatic schema changes and seeds
' sample data. Seed upserts eight students and seven courses, saving after each batch. It then
' upserts twelve enrolments that refer to those rows by student and course IDs, and saves again.
Imports System.Data.Entity
Imports System.Data.Entity.Migrations
Imports Escola_Lanvevio.Lanvevio.Models

Namespace Migrations
    Friend NotInheritable Class Configuration
        Inherits DbMigrationsConfiguration(Of EscolaContext)

        Public Sub New()
            ' With this off, the schema changes only through explicit migration classes such as
            ' initial, so a model change without a matching migration is not applied on its own.
            AutomaticMigrationsEnabled = False
        End Sub

        Protected Overrides Sub Seed(ByVal context As EscolaContext)
            ' Students and courses name their keys, and enrolments are matched on student and course, so
            ' that AddOrUpdate finds these rows when Seed runs again on a later update.
            context.Alunos.AddOrUpdate(New Aluno() {
            New Aluno() With {.AlunoID = 1, .Nome = "Marcos", .Sobrenome = "Paulo Teixeira", .Ano = AnoAcademico.Segundanista},
            New Aluno() With {.AlunoID = 2, .Nome = "Beatriz", .Sobrenome = "Helena Moraes", .Ano = AnoAcademico.Segundanista},
            New Aluno() With {.AlunoID = 3, .Nome = "Artur", .Sobrenome = "Geraldes", .Ano = AnoAcademico.Calouro},
            New Aluno() With {.AlunoID = 4, .Nome = "Paula", .Sobrenome = "Melado", .Ano = AnoAcademico.Calouro},
            New Aluno() With {.AlunoID = 5, .Nome = "Yan", .Sobrenome = "Li", .Ano = AnoAcademico.Junior},
            New Aluno() With {.AlunoID = 6, .Nome = "Tiago", .Sobrenome = "Moraes Filho", .Ano = AnoAcademico.Junior},
            New Aluno() With {.AlunoID = 7, .Nome = "Laura", .Sobrenome = "Mendonça", .Ano = AnoAcademico.Senior},
            New Aluno() With {.AlunoID = 8, .Nome = "Renato Luis", .Sobrenome = "Lanvevio", .Ano = AnoAcademico.Senior}
        })
            ' Students are saved before the enrolments that point at them, so the foreign keys to
            ' Alunoes find their rows.
            context.SaveChanges()

            context.Cursos.AddOrUpdate(New Curso() {
            New Curso() With {.CursoID = 1, .Titulo = "Química", .Creditos = 3},
            New Curso() With {.CursoID = 2, .Titulo = "Engenharia", .Creditos = 3},
            New Curso() With {.CursoID = 3, .Titulo = "Engenharia", .Creditos = 3},
            New Curso() With {.CursoID = 4, .Titulo = "Cálculo", .Creditos = 4},
            New Curso() With {.CursoID = 5, .Titulo = "Trigonometria", .Creditos = 4},
            New Curso() With {.CursoID = 6, .Titulo = "História", .Creditos = 3},
            New Curso() With {.CursoID = 7, .Titulo = "Literatura", .Creditos = 4}
        })
            ' Courses are likewise saved before the enrolments, which reference Cursoes through
            ' CursoID.
            context.SaveChanges()
            ' For example, student 1 in course 2 is looked up by that pair: if the row is found,
            ' its Grau is set to 3, otherwise a new row is inserted.
            context.Matriculas.AddOrUpdate(Function(m) New With {m.AlunoID, m.CursoID},
            New Matricula() With {.AlunoID = 1, .CursoID = 1, .Grau = 1D},
            New Matricula() With {.AlunoID = 1, .CursoID = 2, .Grau = 3D},
            New Matricula() With {.AlunoID = 1, .CursoID = 3, .Grau = 1D},
            New Matricula() With {.AlunoID = 2, .CursoID = 4, .Grau = 2D},
            New Matricula() With {.AlunoID = 2, .CursoID = 5, .Grau = 4D},
            New Matricula() With {.AlunoID = 2, .CursoID = 6, .Grau = 4D},
            New Matricula() With {.AlunoID = 3, .CursoID = 1},
            New Matricula() With {.AlunoID = 4, .CursoID = 1},
            New Matricula() With {.AlunoID = 4, .CursoID = 2, .Grau = 4D},
            New Matricula() With {.AlunoID = 5, .CursoID = 3, .Grau = 3D},
            New Matricula() With {.AlunoID = 6, .CursoID = 4},
            New Matricula() With {.AlunoID = 7, .CursoID = 5, .Grau = 2D}
            )
            ' This final save writes the enrolments, which AddOrUpdate has so far only staged in
            ' the context.
            context.SaveChanges()
        End Sub
    End Class
End Namespace
