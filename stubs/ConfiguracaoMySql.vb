' Replacement for SQL Server: the EF6 configuration of MariaDB through MySql.Data.Entity 6.9.5, named by
' codeConfigurationType in src/Web.config. MariaDB calls utf8 "utf8mb3", a name the 6.9 driver does not
' know, so that name is added to the driver's charset map as an alias of "utf8".
Public Class ConfiguracaoMySql
    Inherits MySql.Data.Entity.MySqlEFConfiguration

    Public Sub New()
        Dim mapa = GetType(MySql.Data.MySqlClient.MySqlConnection).Assembly _
            .GetType("MySql.Data.MySqlClient.CharSetMap") _
            .GetField("mapping", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        mapa("utf8mb3") = mapa("utf8")
        SetMigrationSqlGenerator("MySql.Data.MySqlClient", Function() New GeradorMySql())
    End Sub

    ' The MySQL generator drops SQL Server's "dbo." when it creates a foreign key but not when it drops
    ' one, so the Down of a migration would look for "dbo.Matriculas".
    Private Class GeradorMySql
        Inherits MySql.Data.Entity.MySqlMigrationSqlGenerator

        Protected Overrides Function Generate(ByVal op As Data.Entity.Migrations.Model.DropForeignKeyOperation) As Data.Entity.Migrations.Sql.MigrationStatement
            op.DependentTable = op.DependentTable.Replace("dbo.", "")
            op.PrincipalTable = op.PrincipalTable.Replace("dbo.", "")
            Return MyBase.Generate(op)
        End Function
    End Class
End Class
