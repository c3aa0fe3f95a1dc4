Imports CoreLab.PostgreSql

''' <summary>
''' Subclassing PgSqlDataAdapter is what gives access to the protected Fill overload that loads rows
''' from an already open reader.
''' </summary>
Public Class GenericDbDataAdapter
    Inherits PgSqlDataAdapter

    ''' <summary>
    ''' The command is passed ByRef but never reassigned, so the caller's variable stays unchanged.
    ''' </summary>
    Public Sub New(ByRef command As PgSqlCommand)
        MyBase.New(command)
    End Sub


    ''' <summary>
    ''' Makes the protected Fill(DataTable, IDataReader) callable from outside the adapter,
    ''' returning the number of rows added.
    ''' </summary>
    Public Function FillFromReader(ByRef data As DataTable, ByRef reader As IDataReader) As Integer
        ' The reader must still be open; its current result set is read into data and the reader
        ' is advanced as rows are consumed.
        Return MyBase.Fill(data, reader)
    End Function

    ''' <summary>
    ''' These overrides only forward to PgSqlDataAdapter and change no behaviour.
    ''' </summary>
    Protected Overrides Function CreateRowUpdatedEvent(ByVal dataRow As System.Data.DataRow, ByVal command As System.Data.IDbCommand, ByVal statementType As System.Data.StatementType, ByVal tableMapping As System.Data.Common.DataTableMapping) As System.Data.Common.RowUpdatedEventArgs
        Return MyBase.CreateRowUpdatedEvent(dataRow, command, statementType, tableMapping)
    End Function

    Protected Overrides Function CreateRowUpdatingEvent(ByVal dataRow As System.Data.DataRow, ByVal command As System.Data.IDbCommand, ByVal statementType As System.Data.StatementType, ByVal tableMapping As System.Data.Common.DataTableMapping) As System.Data.Common.RowUpdatingEventArgs
        Return MyBase.CreateRowUpdatingEvent(dataRow, command, statementType, tableMapping)
    End Function

    Protected Overrides Sub OnRowUpdated(ByVal value As System.Data.Common.RowUpdatedEventArgs)
        ' Calling MyBase keeps RowUpdated handlers firing; leaving it out would silence them for
        ' every updated row.
        MyBase.OnRowUpdated(value)
    End Sub

    Protected Overrides Sub OnRowUpdating(ByVal value As System.Data.Common.RowUpdatingEventArgs)
        ' Calling MyBase keeps RowUpdating handlers firing before each row's command runs.
        MyBase.OnRowUpdating(value)
    End Sub

End Class
