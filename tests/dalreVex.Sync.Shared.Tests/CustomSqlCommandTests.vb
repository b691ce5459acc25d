' Checks how CustomSqlCommand parses SELECT, INSERT and UPDATE text with bracketed names, given
' the parameter prefix as its second argument.
Imports dalreVex.Sync.Shared
Imports Xunit

Public Class CustomSqlCommandTests

    <Fact>
    Public Sub ParsesSelectWithParameter()
        Using cmd As New CustomSqlCommand("SELECT [Name], [Amount] FROM [Orders] WHERE [Id] = @Id ORDER BY [Name]", "@")
            Assert.Equal(CustomSqlCommand.CommandType.SelectType, cmd.StatementType)
            Assert.Equal("Orders", cmd.TableName)
            ' Clauses come back as written, without their keywords, but TableName and
            ' KeyField.Name lose their brackets and the prefix.
            Assert.Equal("[Name], [Amount]", cmd.GetSelectClause())
            Assert.Equal("[Id] = @Id", cmd.GetWhereClause())
            Assert.Equal("[Name]", cmd.GetOrderByClause())
            Assert.Equal("Id", cmd.KeyField.Name)
            ' A SELECT has no field list.
            Assert.Null(cmd.GetFieldList())
        End Using
    End Sub

    <Fact>
    Public Sub ParsesInsertWithParameters()
        Using cmd As New CustomSqlCommand("INSERT INTO [Orders] ([Name], [Amount], [Note]) VALUES (@Name, @Amount, 'x y')", "@")
            Assert.Equal(CustomSqlCommand.CommandType.InsertType, cmd.StatementType)
            Assert.Equal("Orders", cmd.TableName)
            Dim Fields = cmd.GetFieldList()
            Assert.Equal({"Name", "Amount", "Note"}, Fields.Select(Function(f) f.Name).ToArray())
            ' A parameter value keeps its prefix, while a quoted literal loses its quotes.
            Assert.Equal("@Name", Fields(0).Value)
            Assert.Equal("x y", Fields(2).Value)
            ' ClearParameters empties only parameter-bound values; the literal survives.
            cmd.ClearParameters()
            Fields = cmd.GetFieldList()
            Assert.Null(Fields(1).Value)
            Assert.Equal("x y", Fields(2).Value)
        End Using
    End Sub

    <Fact>
    Public Sub ParsesUpdateWithParameters()
        Using cmd As New CustomSqlCommand("UPDATE [Orders] SET [Name] = @Name, [Amount] = 5 WHERE [Id] = @Id", "@")
            Assert.Equal(CustomSqlCommand.CommandType.UpdateType, cmd.StatementType)
            Assert.Equal("Orders", cmd.TableName)
            ' SET yields every assigned column, whether parameter or literal, and the key comes
            ' from the WHERE parameter.
            Assert.Equal({"Name", "Amount"}, cmd.GetFieldList().Select(Function(f) f.Name).ToArray())
            Assert.Equal("Id", cmd.KeyField.Name)
            Assert.True(cmd.IfResult)
        End Using
    End Sub
End Class
