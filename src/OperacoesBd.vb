' Wraps SQL Server access behind one connection string, StrCon, which the constructor builds and
' AlteraConexao or VerificaBdRemoto can replace. Each query method opens its own SqlConnection
' from the current StrCon and closes it in Finally, so no connection outlives a call. Errors are
' caught inside each method and turned into a default result (False, -1, "", 0 or an empty table)
' rather than raised to the caller.
Imports System.Data.SqlClient
Public Class OperacoesBd

    Public StrCon As String

    Sub New(servidor As String, banco As String, user As String, password As String)
        ' Builds a SQL Server login string from the four parts, e.g. "Data Source = srv ;Initial
        ' Catalog = db ;User Id = u ;Password = p".
        StrCon = "Data Source = " & servidor & " ;Initial Catalog = " & banco & " ;User Id = " & user & " ;Password = " & password & ""
    End Sub

    Public Sub AlteraConexao(ByVal NewStr As String)
        StrCon = NewStr
    End Sub

    ''' <summary>
    ''' Reports only whether a connection can be opened with the current StrCon; nothing is queried.
    ''' </summary>
    Public Function ConectaSql() As Boolean
        Dim BdConn As New SqlConnection(StrCon)

        Try
            BdConn.Open()
            Return True
        Catch ex As Exception
            Return False
        Finally
            BdConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs several statements joined by Dv over a single connection, e.g. "UPDATE a ...|DELETE b
    ''' ..." runs two commands. Pieces of zero or one character are skipped, so a trailing separator
    ''' is harmless. The result is the affected-row count of the last executed statement, or -1 if
    ''' any statement fails; statements already run before the failure stay applied.
    ''' </summary>
    Public Function ExecutaSql(ByVal vSql As String, Optional ByVal Dv As String = "|") As Integer
        Dim vRes As Integer = 0
        Dim vlist As String() = vSql.Split(Dv)
        Dim BdConn As New SqlConnection(StrCon)

        Try
            BdConn.Open()
            For n = 0 To UBound(vlist)
                If vlist(n).Length > 1 Then
                    Dim mCmd As New SqlCommand(vlist(n), BdConn)
                    vRes = mCmd.ExecuteNonQuery
                End If
            Next
        Catch ex As Exception
            vRes = -1
        Finally
            BdConn.Close()
        End Try
        Return vRes
    End Function

    Public Function ExecutaSqlRet(ByVal vSql As String) As String
        Dim mConexao As New SqlConnection(StrCon)
        Dim vRet As String = ""

        Try
            mConexao.Open()
            Dim vCmd As New SqlCommand(vSql, mConexao)
            ' Takes the first column of the first row; any error leaves vRet as "".
            vRet = vCmd.ExecuteScalar
        Catch ex As Exception
        Finally
            mConexao.Close()
        End Try
        ' A database NULL comes back as "".
        Return IIf(Not IsDBNull(vRet), vRet, "")
    End Function

    ''' <summary>
    ''' Fills a DataTable from the query; on error the table is returned with no rows, so callers
    ''' cannot tell an error from an empty result.
    ''' </summary>
    Public Function RetornaTable(ByVal vSql As String) As DataTable

        Dim mConexao As New SqlConnection(StrCon)
        Dim mTable As New DataTable
        Dim mAdapter As New SqlDataAdapter(vSql, mConexao)

        Try
            mConexao.Open()
            mAdapter.Fill(mTable)
        Catch ex As Exception
        Finally
            mConexao.Close()
        End Try
        Return mTable
    End Function

    Public Function RetornaReaderInteger(ByVal vSql As String, Optional ByVal QtCampos As Byte = 0) As Integer
        Dim mConexao As New SqlConnection(StrCon)
        Dim vCmd As New SqlCommand(vSql, mConexao)
        Dim mExec As SqlDataReader
        Dim vRet As Integer = 0
        Try
            mConexao.Open()
            mExec = vCmd.ExecuteReader
            ' Reads only the first row; an empty or NULL first column leaves the result at 0.
            If mExec.Read Then
                If mExec(0).ToString.Length > 0 Then
                    If QtCampos > 0 Then
                        For n = 0 To QtCampos - 1
                            vRet = vRet & mExec.GetInt32(n) & "|"
                        Next
                    Else
                        vRet = mExec.GetInt32(0)
                    End If
                End If
            End If
        Catch ex As Exception
        Finally
            mConexao.Close()
        End Try
        Return vRet
    End Function

    ''' <summary>
    ''' With QtCampos = 0 returns the first column of the first row. With QtCampos = 2 and a row
    ''' ("A", "B") it returns "A|B|", each column followed by "|". No row, or an empty or NULL first
    ''' column, gives "".
    ''' </summary>
    Public Function RetornaReaderString(ByVal vSql As String, Optional ByVal QtCampos As Byte = 0) As String
        Dim mConexao As New SqlConnection(StrCon)
        Dim vCmd As New SqlCommand(vSql, mConexao)
        Dim mExec As SqlDataReader
        Dim vRet As String = ""

        Try
            mConexao.Open()
            mExec = vCmd.ExecuteReader
            If mExec.Read Then
                If mExec(0).ToString.Length > 0 Then
                    If QtCampos > 0 Then
                        For n = 0 To QtCampos - 1
                            vRet = vRet & mExec.GetString(n) & "|"
                        Next
                    Else
                        vRet = mExec.GetString(0)
                    End If
                End If
            End If
        Catch ex As Exception
        Finally
            mConexao.Close()
        End Try
        Return vRet
    End Function

    ''' <summary>
    ''' Same as RetornaTable but fills a DataSet, so a batch returning several result sets yields
    ''' several tables.
    ''' </summary>
    Public Function RetornaDataSet(ByVal vSql As String) As DataSet

        Dim mConexao As New SqlConnection(StrCon)
        Dim mTable As New DataSet
        Dim mAdapter As New SqlDataAdapter(vSql, mConexao)

        Try
            mConexao.Open()
            mAdapter.Fill(mTable)
        Catch ex As Exception
        Finally
            mConexao.Close()
        End Try
        Return mTable
    End Function

    ''' <summary>
    ''' Checks for a table named Produto, optionally against another connection string, and puts
    ''' StrCon back afterwards.
    ''' </summary>
    Public Function VerificaBdRemoto(ByVal Host As String, Optional ByVal NewStrCon As String = "") As Boolean

        Dim vStrConOriginal As String = ""
        Dim vStr As String = ""
        If NewStrCon <> "" Then
            ' Keeps the current connection string, so it can be put back after the check.
            vStrConOriginal = StrCon
            StrCon = NewStrCon
        End If
        vStr = "SELECT name FROM sysobjects WHERE name = 'Produto'"
        Dim BdConn As New SqlConnection


        Try
            BdConn.ConnectionString = StrCon
            BdConn.Open()
            Dim mCmd As New SqlCommand(vStr, BdConn)
            ' With no matching row ExecuteScalar gives Nothing, which VB compares equal to "", so
            ' the result is False.
            vStr = mCmd.ExecuteScalar
            VerificaBdRemoto = IIf(vStr <> "", True, False)
        Catch ex As Exception
            VerificaBdRemoto = False
        Finally
            BdConn.Close()
        End Try
        ' Restores the original string even when the check failed, because the Catch does not
        ' leave the method.
        If NewStrCon <> "" Then StrCon = vStrConOriginal
    End Function

    ''' <summary>
    ''' Runs the same Produto check as VerificaBdRemoto against the current StrCon.
    ''' </summary>
    Public Function VerificaBanco(ByVal Host As String, ByVal Banco As String) As Boolean

        Dim vStr As String = "SELECT name FROM sysobjects WHERE name = 'Produto'"
        Dim BdConn As New SqlConnection(StrCon)

        Try
            BdConn.Open()
            Dim mCmd As New SqlCommand(vStr, BdConn)
            vStr = mCmd.ExecuteScalar
            Return IIf(vStr <> "", True, False)
        Catch ex As Exception
            Return False
        Finally
            BdConn.Close()
        End Try
    End Function

End Class
