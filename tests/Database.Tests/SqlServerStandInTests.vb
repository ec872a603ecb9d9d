''' <summary>
''' The SQL Server stand-in as the programs use it: Mono's SqlClient, the T-SQL the programs send, the seeded company
''' database (sys_empresa). Scratch rows go to temporary tables of a connection that is not pooled.
''' </summary>
Public Class SqlServerStandInTests

    Private Shared Function Open() As SqlConnection
        Dim port As String = If(Environment.GetEnvironmentVariable("SQLSTUB_PORT"), "1433")
        Dim cn As New SqlConnection("Data Source=127.0.0.1," & port & ";Initial Catalog=sys_empresa;Persist Security Info=False;" &
                                    "Integrated Security=false;User ID=sa;Password=x;Pooling=false")
        cn.Open()
        Using cmd As New SqlCommand("CREATE TEMPORARY TABLE prueba (ide INT AUTO_INCREMENT PRIMARY KEY, nom VARCHAR(50), " &
                                    "val DECIMAL(12,2), fec DATETIME, img LONGBLOB, act TINYINT(1))", cn)
            cmd.ExecuteNonQuery()
        End Using
        Return cn
    End Function

    Private Shared Function Count(cn As SqlConnection, Optional tr As SqlTransaction = Nothing) As Integer
        Using cmd As New SqlCommand("SELECT COUNT(*) FROM prueba", cn, tr)
            Return CInt(cmd.ExecuteScalar())
        End Using
    End Function

    <Fact>
    Public Sub QueryReturnsTheSeededRowsWithTheirTypes()
        Using cn As SqlConnection = Open()
            ' The login's lookup and the programs' "next number" query (f_strMaximoMas1), in their T-SQL.
            Dim dt As New DataTable()
            Using da As New SqlDataAdapter("SELECT TOP 1 ide_usuario, nom_usuario, ISNULL(adm_usuario, 'N') AS adm, LEN(con_usuario) AS largo " &
                                           "FROM [dbo].[seg_usuario] WHERE nom_usuario = 'admin' AND con_usuario = '21232f297a57a5a743894a0e4a801fc3'", cn)
                da.Fill(dt)
            End Using
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal(GetType(Integer), dt.Columns("ide_usuario").DataType)
            Assert.Equal("S", dt.Rows(0)("adm"))
            Assert.Equal(32, CInt(dt.Rows(0)("largo")))
            Using cmd As New SqlCommand("SELECT MAX(CAST(ide_usuario AS NUMERIC)) AS Maximo FROM seg_usuario", cn)
                Dim maximo As Object = cmd.ExecuteScalar()
                Assert.IsType(Of Decimal)(maximo)
                Assert.True(CDec(maximo) >= CDec(dt.Rows(0)("ide_usuario")))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ParameterizedCommandKeepsEachTypeAndCountsRows()
        Using cn As SqlConnection = Open()
            Dim ins As New SqlCommand("INSERT INTO prueba (nom, val, fec, img, act) VALUES (@nom, @val, @fec, @img, @act)", cn)
            ins.Parameters.Add("@nom", SqlDbType.VarChar, 50).Value = "Peña 'Ñ' C:\x"
            ins.Parameters.AddWithValue("@val", -1234.567D)
            ins.Parameters.AddWithValue("@fec", New Date(2026, 2, 28, 13, 45, 30))
            ins.Parameters.Add("@img", SqlDbType.Image, 3).Value = New Byte() {0, 255, 7}
            ins.Parameters.AddWithValue("@act", True)
            Assert.Equal(1, ins.ExecuteNonQuery())
            ins.Parameters("@nom").Value = DBNull.Value
            Assert.Equal(1, ins.ExecuteNonQuery())
            Using upd As New SqlCommand("UPDATE prueba SET val = val WHERE ide > @desde", cn)
                upd.Parameters.AddWithValue("@desde", 0)
                Assert.Equal(2, upd.ExecuteNonQuery()) ' rows matched, as SQL Server counts them
            End Using
            Using sel As New SqlCommand("SELECT nom, val, fec, img, act, ide FROM prueba WHERE nom = @nom", cn)
                sel.Parameters.AddWithValue("@nom", "Peña 'Ñ' C:\x")
                Using rd As SqlDataReader = sel.ExecuteReader()
                    Assert.True(rd.Read())
                    Assert.Equal("Peña 'Ñ' C:\x", rd.GetString(0))
                    Assert.Equal(-1234.57D, rd.GetDecimal(1))
                    Assert.Equal(New Date(2026, 2, 28, 13, 45, 30), rd.GetDateTime(2))
                    Assert.Equal(New Byte() {0, 255, 7}, CType(rd(3), Byte()))
                    Assert.True(rd.GetBoolean(4))
                    Assert.False(rd.Read())
                End Using
            End Using
            Using ident As New SqlCommand("SELECT @@identity AS ide_encabezado", cn)
                Assert.Equal(2L, Convert.ToInt64(ident.ExecuteScalar()))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TransactionRolledBackLeavesNothingAndCommittedStays()
        Using cn As SqlConnection = Open()
            Dim tr As SqlTransaction = cn.BeginTransaction()
            Using cmd As New SqlCommand("INSERT INTO prueba (nom) VALUES ('a'); INSERT INTO prueba (nom) VALUES ('b')", cn, tr)
                Assert.Equal(2, cmd.ExecuteNonQuery())
            End Using
            Assert.Equal(2, Count(cn, tr))
            tr.Rollback()
            Assert.Equal(0, Count(cn))
            tr = cn.BeginTransaction()
            Using cmd As New SqlCommand("INSERT INTO prueba (nom) VALUES (@n)", cn, tr)
                cmd.Parameters.AddWithValue("@n", "c")
                cmd.ExecuteNonQuery()
            End Using
            tr.Commit()
            Assert.Equal(1, Count(cn))
        End Using
    End Sub

    <Fact>
    Public Sub FailingStatementRaisesSqlExceptionWithTheDatabaseMessage()
        Using cn As SqlConnection = Open()
            Dim ex As SqlException = Assert.Throws(Of SqlException)(
                Sub() Call New SqlCommand("SELECT * FROM tabla_inexistente", cn).ExecuteReader().Dispose())
            Assert.Equal(208, ex.Number)
            Assert.Contains("tabla_inexistente", ex.Message)
            Using cmd As New SqlCommand("INSERT INTO prueba (ide, nom) VALUES (1, 'x')", cn)
                cmd.ExecuteNonQuery()
                Dim dup As SqlException = Assert.Throws(Of SqlException)(Sub() cmd.ExecuteNonQuery())
                Assert.Equal(2627, dup.Number)
            End Using
            ' The session goes on after an error.
            Assert.Equal(1, Count(cn))
        End Using
    End Sub
End Class
