' Against the MariaDB that db.sh starts, through the project's own migration, seed and context.
Public Class BancoTests

    ''' <summary>
    ''' Drops the database and migrates a new one to the last migration, which runs Seed; the
    ''' migrator is returned so the test can update it again or roll it back.
    ''' </summary>
    Private Shared Function BancoNovo() As DbMigrator
        Using contexto As New EscolaContext()
            contexto.Database.Delete()
        End Using
        Dim migrador As New DbMigrator(New Configuration())
        migrador.Update()
        Return migrador
    End Function

    <Fact>
    Public Sub MigracaoCriaAsTabelasComASementeQueNaoSeRepeteEDesfeitaApagaAs()
        Dim migrador = BancoNovo()
        Using contexto As New EscolaContext()
            Assert.Equal(8, contexto.Alunos.Count())
            Assert.Equal(7, contexto.Cursos.Count())
            Assert.Equal(2, contexto.Cursos.Count(Function(c) c.Titulo = "Engenharia"))
            Assert.Equal(12, contexto.Matriculas.Count())
            ' Find(1) expects the seed to give Marcos the first identity value.
            Dim marcos = contexto.Alunos.Find(1)
            Assert.Equal("Marcos", marcos.Nome)
            ' Grades ordered by course ID; Grau.Value would throw on an enrollment that has no
            ' grade.
            Assert.Equal({1D, 3D, 1D}, marcos.Matriculas.OrderBy(Function(m) m.CursoID).Select(Function(m) m.Grau.Value))
        End Using

        ' A later update runs Seed again; it finds its rows and adds none.
        migrador.Update()
        Using contexto As New EscolaContext()
            Assert.Equal({8, 7, 12}, {contexto.Alunos.Count(), contexto.Cursos.Count(), contexto.Matriculas.Count()})
        End Using

        ' Target "0" undoes every migration, and the test expects no table at all left in the
        ' current schema.
        migrador.Update("0")
        Using contexto As New EscolaContext()
            Assert.Equal(0L, contexto.Database.SqlQuery(Of Long)(
                "SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = DATABASE()").Single())
        End Using
    End Sub

    <Fact>
    Public Sub AlunoValidoESalvoENomeLongoOuSobrenomeVazioSaoRecusados()
        ' Each test starts from a freshly seeded database, so the 8 seeded students plus Ana give
        ' the 9 counted at the end.
        BancoNovo()
        Using contexto As New EscolaContext()
            contexto.Alunos.Add(New Aluno With {.Nome = "Ana", .Sobrenome = "Prado", .Ano = AnoAcademico.Junior})
            contexto.SaveChanges()
        End Using
        ' A new context, so Ana is read back from the database rather than from the first
        ' context's tracked entity.
        Using contexto As New EscolaContext()
            Assert.Equal(AnoAcademico.Junior, contexto.Alunos.Single(Function(a) a.Sobrenome = "Prado").Ano)
            ' 21 characters exceeds Nome's limit of 20; SaveChanges validates before sending any
            ' SQL, so nothing is written.
            contexto.Alunos.Add(New Aluno With {.Nome = New String("x"c, 21), .Sobrenome = "Longo"})
            Assert.Throws(Of DbEntityValidationException)(Sub() contexto.SaveChanges())
        End Using
        Using contexto As New EscolaContext()
            ' An empty string fails Required, which by default does not allow empty strings.
            contexto.Alunos.Add(New Aluno With {.Nome = "Ana", .Sobrenome = ""})
            Assert.Throws(Of DbEntityValidationException)(Sub() contexto.SaveChanges())
            ' Count queries the database, so the rejected Aluno still tracked by this context is
            ' not included.
            Assert.Equal(9, contexto.Alunos.Count())
        End Using
    End Sub
End Class
