' Initial Entity Framework migration for the student, enrolment and course tables. Up creates
' Alunoes and Cursoes with identity keys, and Matriculas with indexed, cascading foreign keys to
' both. Down drops those indexes and keys before the tables. The metadata properties supply the
' migration's identifier and stored model snapshot.
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Resources

Namespace Migrations
    Public NotInheritable Class initial
        Inherits DbMigration
        Implements IMigrationMetadata

        ''' <summary>
        ''' Reads the resources stored beside this class, from which Target takes the model
        ''' snapshot.
        ''' </summary>
        Private ReadOnly Resources As New ResourceManager(GetType(initial))

        Private ReadOnly Property IMigrationMetadata_Id() As String Implements IMigrationMetadata.Id
            Get
                ' This identifier is what the migrations history records for this step.
                Return "201308121519593_initial"
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Source() As String Implements IMigrationMetadata.Source
            Get
                Return Nothing
            End Get
        End Property

        Private ReadOnly Property IMigrationMetadata_Target() As String Implements IMigrationMetadata.Target
            Get
                Return Resources.GetString("Target")
            End Get
        End Property
    
        Public Overrides Sub Up()
            CreateTable(
                "dbo.Alunoes",
                Function(c) New With {
                        .AlunoID = c.Int(nullable:=False, identity:=True),
                        .Sobrenome = c.String(nullable:=False, maxLength:=40),
                        .Nome = c.String(nullable:=False, maxLength:=20),
                        .Ano = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.AlunoID)
            
            CreateTable(
                "dbo.Matriculas",
                Function(c) New With {
                        .MatriculaID = c.Int(nullable:=False, identity:=True),
                        .CursoID = c.Int(nullable:=False),
                        .AlunoID = c.Int(nullable:=False),
                        .Grau = c.Decimal(precision:=18, scale:=2)
                    }) _
                .PrimaryKey(Function(t) t.MatriculaID) _
                .ForeignKey("dbo.Cursoes", Function(t) t.CursoID, cascadeDelete:=True) _
                .ForeignKey("dbo.Alunoes", Function(t) t.AlunoID, cascadeDelete:=True) _
                .Index(Function(t) t.CursoID) _
                .Index(Function(t) t.AlunoID)
            
            CreateTable(
                "dbo.Cursoes",
                Function(c) New With {
                        .CursoID = c.Int(nullable:=False, identity:=True),
                        .Titulo = c.String(),
                        .Creditos = c.Int(nullable:=False)
                    }) _
                .PrimaryKey(Function(t) t.CursoID)
        End Sub
        
        Public Overrides Sub Down()
            ' Indexes and foreign keys are dropped first, so that no constraint blocks the table
            ' drops below.
            DropIndex("dbo.Matriculas", New String() { "AlunoID" })
            DropIndex("dbo.Matriculas", New String() { "CursoID" })
            DropForeignKey("dbo.Matriculas", "AlunoID", "dbo.Alunoes")
            DropForeignKey("dbo.Matriculas", "CursoID", "dbo.Cursoes")
            DropTable("dbo.Cursoes")
            DropTable("dbo.Matriculas")
            DropTable("dbo.Alunoes")
        End Sub
    End Class
End Namespace
