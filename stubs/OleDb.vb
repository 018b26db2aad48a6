' Stand-in for the Microsoft Jet OLE DB provider (System.Data.OleDb), which Mono does not
' implement. A database is a folder named as the connection string's Data Source, and each table
' in it is a tab-separated text file named TABLE.tsv whose first line holds the column names.
' Only the members that the game calls are here.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public ReadOnly DataSource As String

        Public Sub New(ByVal strConnection As String)
            DataSource = Regex.Match(strConnection, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
        End Sub

        Public Sub Open()
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Public CommandText As String
        Public Connection As OleDbConnection
        Public CommandTimeout As Integer = 30

        Public Sub New(ByVal strSQL As String, ByVal objConnection As OleDbConnection)
            CommandText = strSQL
            Connection = objConnection
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        ''' <summary>
        ''' Adds every row of the table that the SELECT names to table strTable of the DataSet,
        ''' columns in file order; a column whose values are all whole numbers holds Integers.
        ''' Returns the number of rows added.
        ''' </summary>
        Public Function Fill(ByVal ds As DataSet, ByVal strTable As String) As Integer
            Dim strName As String = Regex.Match(SelectCommand.CommandText, "\bFROM\s+\[?([^\s\];]+)", RegexOptions.IgnoreCase).Groups(1).Value
            Dim astrLines() As String = File.ReadAllLines(Path.Combine(SelectCommand.Connection.DataSource, strName & ".tsv"))
            Dim astrHeader() As String = astrLines(0).Split(ControlChars.Tab)
            Dim rows As New List(Of String())
            For i As Integer = 1 To astrLines.Length - 1
                If astrLines(i) <> "" Then rows.Add(astrLines(i).Split(ControlChars.Tab))
            Next

            Dim dt As DataTable = ds.Tables(strTable)
            If dt Is Nothing Then dt = ds.Tables.Add(strTable)
            For c As Integer = 0 To astrHeader.Length - 1
                If Not dt.Columns.Contains(astrHeader(c)) Then
                    Dim blnNumber As Boolean = True
                    For Each astrRow As String() In rows
                        Dim intValue As Integer
                        If astrRow(c) <> "" AndAlso Not Integer.TryParse(astrRow(c), intValue) Then blnNumber = False
                    Next
                    dt.Columns.Add(astrHeader(c), If(blnNumber, GetType(Integer), GetType(String)))
                End If
            Next

            For Each astrRow As String() In rows
                Dim dr As DataRow = dt.NewRow()
                For c As Integer = 0 To astrHeader.Length - 1
                    If astrRow(c) = "" Then
                        dr(astrHeader(c)) = DBNull.Value
                    Else
                        dr(astrHeader(c)) = astrRow(c)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            Return rows.Count
        End Function
    End Class

End Namespace
