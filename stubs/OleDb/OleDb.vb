' Stand-in for the Jet 4.0 OLE DB provider, which this host does not have (Mono has no OleDb).
' It runs the plain SELECT column list FROM table that the sample sends against the file named by
' the connection string's Data Source, a DataSet written by DataSet.WriteXml with its schema.
Imports System.Data.Common
Imports System.Text.RegularExpressions

Namespace OleDb

    Public Class OleDbConnection
    End Class

    Public Class OleDbCommand
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly selectText As String
        Private ReadOnly connectionText As String

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            selectText = selectCommandText
            connectionText = selectConnectionString
        End Sub

        ''' <summary>
        ''' Fills tableName of dataSet with the selected columns, in the order given, and every row
        ''' of the source table. Returns the number of rows added.
        ''' </summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal tableName As String) As Integer
            Dim query As Match = Regex.Match(selectText, "^\s*SELECT\s+(.+?)\s+FROM\s+\[?([^\]\s;]+)\]?\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not query.Success Then Throw New InvalidOperationException("Syntax error in SQL statement.")
            Dim connection As New DbConnectionStringBuilder()
            connection.ConnectionString = connectionText
            Dim database As New DataSet()
            database.ReadXml(CStr(connection("Data Source")), XmlReadMode.ReadSchema)
            Dim source As DataTable = database.Tables(query.Groups(2).Value)
            If source Is Nothing Then Throw New InvalidOperationException("The Microsoft Jet database engine cannot find the input table or query '" & query.Groups(2).Value & "'.")

            Dim names As New List(Of String)
            For Each item As String In query.Groups(1).Value.Split(","c)
                Dim name As String = item.Trim().TrimStart("["c).TrimEnd("]"c)
                If Not source.Columns.Contains(name) Then Throw New InvalidOperationException("No value given for one or more required parameters: " & name & ".")
                names.Add(name)
            Next

            Dim target As DataTable = If(dataSet.Tables.Contains(tableName), dataSet.Tables(tableName), dataSet.Tables.Add(tableName))
            For Each name As String In names
                If Not target.Columns.Contains(name) Then target.Columns.Add(name, source.Columns(name).DataType)
            Next
            For Each row As DataRow In source.Rows
                Dim added As DataRow = target.NewRow()
                For Each name As String In names
                    added(name) = row(name)
                Next
                target.Rows.Add(added)
            Next
            Return source.Rows.Count
        End Function
    End Class

End Namespace
