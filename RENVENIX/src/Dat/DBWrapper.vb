Imports System.Data.Common
Imports System.Data.OleDb
Imports CoreLab.PostgreSql

Namespace Dat
''' <summary>
''' Accesso ai dati indipendente dal provider: GetADONETWrapper sceglie il provider (OLEDB, altrimenti
''' PostgreSQL), ConnectionString indica il database. Ogni lettore apre la sua connessione, che
''' si chiude con il lettore o con Disconnect.
''' </summary>
Public Class DBWrapper
    Implements IDisposable

    Private datProSlv As String
    Private cnnStrSlv As String
    Private cnnAperte As New List(Of DbConnection)

    Public Shared Function GetADONETWrapper(ByVal datPro As String) As DBWrapper
        Dim dw As New DBWrapper
        dw.datProSlv = datPro
        Return dw
    End Function

    Public Property ConnectionString() As String
        Get
            Return cnnStrSlv
        End Get
        Set(ByVal value As String)
            cnnStrSlv = value
        End Set
    End Property

    Private Function apriConnessione() As DbConnection
        Dim cnn As DbConnection
        If datProSlv = "OLEDB" Then
            cnn = New OleDbConnection(cnnStrSlv)
        Else
            cnn = New PgSqlConnection(cnnStrSlv)
        End If
        cnn.Open()
        cnnAperte.Add(cnn)
        Return cnn
    End Function

    Private Function creaComando(ByVal sql As String, ByVal cnn As DbConnection) As DbCommand
        Dim cmd As DbCommand = cnn.CreateCommand()
        cmd.CommandText = sql
        Return cmd
    End Function

    ''' <summary>
    ''' Esegue una SELECT; in caso di errore restituisce Nothing, o solleva l'eccezione se rilancia è True.
    ''' </summary>
    Public Function ExecuteReader(ByVal sql As String, Optional ByVal rilancia As Boolean = False) As IDataReader
        Try
            Return creaComando(sql, apriConnessione()).ExecuteReader(CommandBehavior.CloseConnection)
        Catch ex As Exception
            If rilancia Then Throw
            Return Nothing
        End Try
    End Function

    Public Sub ExecuteNonQuery(ByVal sql As String)
        Dim cnn As DbConnection = apriConnessione()
        Try
            creaComando(sql, cnn).ExecuteNonQuery()
        Finally
            cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Riempie un DataSet con la tabella nomTab; con rigaVuota in fondo c'e' una riga vuota (nessuna scelta:
    ''' RENVENIXComboBox la toglie alla prima apertura dell'elenco).
    ''' </summary>
    Public Function GetDataSet(ByVal sql As String, ByVal nomTab As String, ByVal rigaVuota As Boolean, ByVal rilancia As Boolean) As DataSet
        Dim ds As New DataSet
        Dim cnn As DbConnection = Nothing
        Try
            cnn = apriConnessione()
            Dim tab As DataTable = ds.Tables.Add(nomTab)
            tab.Load(creaComando(sql, cnn).ExecuteReader())
            If rigaVuota Then
                For Each col As DataColumn In tab.Columns
                    col.AllowDBNull = True
                Next
                tab.Rows.Add(tab.NewRow)
            End If
        Catch ex As Exception
            If rilancia Then Throw
        Finally
            If cnn IsNot Nothing Then cnn.Close()
        End Try
        Return ds
    End Function

    Public Sub Disconnect()
        For Each cnn As DbConnection In cnnAperte
            cnn.Close()
        Next
        cnnAperte.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Disconnect()
    End Sub
End Class
End Namespace
