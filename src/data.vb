Imports System.Data.SqlClient
Imports System.Configuration

''' <summary>
''' Runs SQL text and stored procedures against the connection string named SERVER. Each method
''' opens and disposes its own connection, so no state is shared and calls can come in any order.
''' Reads return a DataTable, or the first-column value as a String. Writes return True or False
''' instead of throwing. Stored-procedure parameters come from a Hashtable whose keys become "@"
''' names. data_table_ornegi_olustur reads column metadata through the SQL-text DT_data and returns
''' an empty table whose column names can be filled and passed to DataTableToData.
''' </summary>
Public Class data
    Public Function DT_data(SQL As String) As DataTable
        Using baglanti As SqlConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("SERVER").ConnectionString)
            Try
                baglanti.Open()
                Using komut As SqlCommand = New SqlCommand(SQL, baglanti)
                    Dim da As SqlDataAdapter = New SqlDataAdapter(komut)
                    Dim ds As DataSet = New DataSet()
                    ' Fill names the first result set "TABLO", so the lookup below finds it even
                    ' if the query returns more result sets.
                    da.Fill(ds, "TABLO")
                    Return ds.Tables("TABLO")
                End Using
            Catch ex As Exception
                ' Any failure, including a connection or syntax error, gives a table with no
                ' columns and no rows, so callers cannot tell it from an empty result by shape.
                Return New DataTable()
            End Try
        End Using
    End Function
    Public Function DT_data(PROCEDURE As String, Optional ByVal prmt As Hashtable = Nothing) As DataTable
        Using baglanti As SqlConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("SERVER").ConnectionString)
            Try
                baglanti.Open()
                Using cmd As SqlCommand = New SqlCommand(PROCEDURE, baglanti)
                    cmd.CommandType = CommandType.StoredProcedure
                    If Not IsNothing(prmt) Then
                        For Each Item As DictionaryEntry In prmt
                            ' Any key containing "TARIH", such as "BASTARIH", has its value parsed
                            ' with Date.Parse under the current culture and is sent as "@BASTARIH"
                            ' with a Date value. A value that fails to parse throws and is caught
                            ' below as an empty table.
                            If InStr(Item.Key.ToString(), "TARIH") > 0 Then
                                cmd.Parameters.AddWithValue("@" & Item.Key.ToString(), Date.Parse(Item.Value.ToString))
                            Else
                                cmd.Parameters.AddWithValue("@" & Item.Key.ToString(), Item.Value)
                            End If
                        Next
                    End If
                    Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
                    Dim ds As DataSet = New DataSet()
                    ' The result table is named after the procedure text, so the same string is
                    ' used to look it up.
                    da.Fill(ds, PROCEDURE)
                    Return ds.Tables(PROCEDURE)
                End Using
            Catch ex As Exception
                Return New DataTable()
            End Try
        End Using
    End Function
    Public Function Degerver(SQL As String) As String
        Using baglanti As SqlConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("SERVER").ConnectionString)

            Try
                baglanti.Open()
                Using komut As SqlCommand = New SqlCommand(SQL, baglanti)
                    ' A CommandTimeout of 0 removes the limit, so a slow query blocks the caller
                    ' until the server answers.
                    komut.CommandTimeout = 0
                    Dim da As SqlDataAdapter = New SqlDataAdapter(komut)
                    Dim dt As DataTable = New DataTable()
                    da.Fill(dt)
                    If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                        ' Only row 0, column 0 is read. A DBNull there becomes "" through
                        ' ToString.
                        Return dt.Rows(0)(0).ToString
                    End If
                    Return ""
                End Using
            Catch ex As Exception
                Return ""
            End Try
        End Using
    End Function
    Public Function Degerver(ByVal procedure As String, ByVal prmt As Hashtable) As String
        Dim value As String = String.Empty
        Using baglanti As SqlConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("SERVER").ConnectionString)

            Try
                baglanti.Open()
                Using cmd As SqlCommand = New SqlCommand(procedure, baglanti) With {.CommandTimeout = 0, .CommandType = CommandType.StoredProcedure}
                    If Not IsNothing(prmt) Then
                        For Each Item As DictionaryEntry In prmt
                            If InStr(Item.Key.ToString(), "TARIH") > 0 Then
                                cmd.Parameters.AddWithValue("@" & Item.Key.ToString(), Date.Parse(Item.Value.ToString))
                            Else
                                cmd.Parameters.AddWithValue("@" & Item.Key.ToString(), Item.Value)
                            End If
                        Next
                    End If
                    Using dr As SqlDataReader = cmd.ExecuteReader()
                        ' Every row is read and value is overwritten each time, so with three rows
                        ' the last row's first column is returned. With no rows the initial
                        ' String.Empty remains.
                        While dr.Read()
                            value = dr(0).ToString
                        End While
                    End Using
                End Using
                Return value
            Catch ex As SqlException
                Return String.Empty
            Catch ex As Exception
                Return String.Empty
            End Try
        End Using
    End Function
    Public Function DataTableToData(ByVal dataTable As DataTable, ByVal tableName As String) As Boolean
        Try
            Using con As SqlConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("SERVER").ConnectionString)
                con.Open()
                Using sqlBulk As SqlBulkCopy = New SqlBulkCopy(con)
                    sqlBulk.BulkCopyTimeout = 0
                    ' Rows go to the server in groups of 5000, so 12,000 rows are sent as 5000,
                    ' 5000 and 2000.
                    sqlBulk.BatchSize = 5000
                    sqlBulk.DestinationTableName = tableName
                    For Each col As Object In dataTable.Columns
                        ' Each source column maps to the destination column with the same name, so
                        ' column order does not matter but every name must exist in the
                        ' destination table, or WriteToServer fails and False is returned.
                        sqlBulk.ColumnMappings.Add(col.ToString(), col.ToString())
                    Next
                    sqlBulk.WriteToServer(dataTable)
                    ' True is returned only after WriteToServer completes. Any exception from
                    ' Open, the mapping or the write yields False.
                    Return True
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function kaydet_Satir(sql As String) As Boolean
        Using baglanti As SqlConnection = New SqlConnection(ConfigurationManager.ConnectionStrings("SERVER").ConnectionString)
            Try
                baglanti.Open()
                Using komut As SqlCommand = New SqlCommand(sql, baglanti)
                    ' The affected-row count is discarded, so an UPDATE matching zero rows still
                    ' returns True.
                    komut.ExecuteNonQuery()
                    Return True
                End Using

            Catch ex As Exception
                Return False
            End Try
        End Using
    End Function
    Public Function data_table_ornegi_olustur(ByVal TABLO As String) As DataTable
        ' Doubling single quotes keeps the name inside the literal, so O'X is sent as 'O''X'. Only
        ' TABLE_NAME is matched, not the schema.
        Dim sql As String = "SELECT COLUMN_NAME,DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS  WHERE TABLE_NAME ='" & Replace(TABLO, "'", "''") & "'"
        Dim DT_ = New DataTable()
        ' With one argument, VB picks the SQL-text overload of DT_data over the one with the
        ' optional Hashtable. An unknown table or a failure gives zero rows, so an empty table
        ' with no columns is returned.
        Dim DT As DataTable = Me.DT_data(sql)
        For i As Integer = 0 To DT.Rows.Count - 1
            Dim dr As DataRow = DT.Rows(i)
            Dim DATA_TYPE As String = dr("DATA_TYPE").ToString()
            ' Only these five type names get typed columns. Any other type, for example datetime
            ' or nvarchar, falls to Case Else and becomes a String column, because "datetime" does
            ' not equal "date".
            Select Case DATA_TYPE
                Case "int"
                    DT_.Columns.Add(dr("COLUMN_NAME").ToString(), GetType(Integer))
                    Continue For
                Case "bigint"
                    DT_.Columns.Add(dr("COLUMN_NAME").ToString(), GetType(Long))
                    Continue For
                Case "bit"
                    DT_.Columns.Add(dr("COLUMN_NAME").ToString(), GetType(Boolean))
                    Continue For
                Case "decimal"
                    DT_.Columns.Add(dr("COLUMN_NAME").ToString(), GetType(Decimal))
                    Continue For
                Case "date"
                    DT_.Columns.Add(dr("COLUMN_NAME").ToString(), GetType(DateTime))
                    Continue For
                Case Else
                    DT_.Columns.Add(dr("COLUMN_NAME").ToString(), GetType(String))
                    Continue For
            End Select
        Next
        Return DT_
    End Function
End Class
