''' <summary>
''' Reads and writes the company's database (PostgreSQL, through Npgsql). Values of new SQL are
''' passed as parameters @p0, @p1... in the order given.
''' </summary>
Public Module DataAccess
    ' The connection kind is the host's; Npgsql is the one provider this build carries.
    Public Function getdata(ByVal mCompType As String, ByVal mCompStr As String, ByVal mSql As String, ByVal ParamArray mValues() As Object) As DataTable
        Dim dt As New DataTable
        Using cn As New NpgsqlConnection(mCompStr), cmd As NpgsqlCommand = NewCommand(cn, mSql, mValues)
            Dim da As New NpgsqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>Runs a statement. Returns "" on success, else the error message.</summary>
    Public Function exec_sql(ByVal mCompType As String, ByVal mCompStr As String, ByVal mSql As String, ByVal ParamArray mValues() As Object) As String
        Try
            Using cn As New NpgsqlConnection(mCompStr), cmd As NpgsqlCommand = NewCommand(cn, mSql, mValues)
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function GETAdBranches(ByVal mBrancode As String) As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select * from adbranches where brancode=@p0", CInt(Val(mBrancode)))
    End Function

    Private Function NewCommand(ByVal cn As NpgsqlConnection, ByVal mSql As String, ByVal mValues() As Object) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(mSql, cn)
        For i = 0 To mValues.Length - 1
            cmd.Parameters.AddWithValue("p" & i, If(mValues(i), DBNull.Value))
        Next
        Return cmd
    End Function
End Module
