' Stand-in for EF's Update-Database, which cannot run under Mono: updates the database of src/Web.config
' to the migration named by the argument, or to the last one ("0" undoes them all), and prints what it applies.
Module Programa

    Sub Main(ByVal args As String())
        Dim migrador As New MigratorLoggingDecorator(New DbMigrator(New Configuration()), New Registro())
        migrador.Update(If(args.Length > 0, args(0), Nothing))
    End Sub

    Private Class Registro
        Inherits MigrationsLogger

        Public Overrides Sub Info(ByVal message As String)
            Console.WriteLine(message)
        End Sub

        Public Overrides Sub Warning(ByVal message As String)
            Console.WriteLine(message)
        End Sub

        Public Overrides Sub Verbose(ByVal message As String)
        End Sub
    End Class
End Module
