' Stand-in for the Jet OLE DB 4.0 provider with dBASE IV (a Windows DLL; Mono's System.Data.OleDb
' is not implemented). FritzFonCtl.vbproj compiles it into the program when not on Windows. It holds
' only the members the program calls and works on the real .dbf file named in the SQL, in the folder
' that the connection's Data Source names.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

        Friend ReadOnly Folder As String
        Private opened As Boolean

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Folder = CStr(builder("Data Source"))
        End Sub

        ''' <summary>
        ''' The database is the folder: each command opens its file itself. As with Jet, a connection
        ''' that is open already can't be opened again.
        ''' </summary>
        Public Sub Open()
            If opened Then
                Throw New InvalidOperationException("The connection is already open.")
            End If
            opened = True
        End Sub

        Public Sub Close()
            opened = False
        End Sub
    End Class

    ''' <summary>
    ''' Mono's OleDbParameter keeps no value: its getters throw "OleDb is not implemented".
    ''' </summary>
    Public Class OleDbParameter

        Public ParameterName As String
        Public Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim parameter As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
            Add(parameter)
            Return parameter
        End Function
    End Class

    ''' <summary>
    ''' Runs the two SQL shapes the program sends: SELECT * FROM table, and UPDATE table SET column =
    ''' 'text' WHERE column = ? AND column = ?, whose ? take the parameters in order.
    ''' </summary>
    Public Class OleDbCommand

        Private ReadOnly commandText As String
        Private ReadOnly connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection()

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Me.commandText = cmdText
            Me.connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Dim m As Match = Regex.Match(commandText, "^UPDATE\s+(\S+)\s+SET\s+(\w+)\s*=\s*'([^']*)'\s+WHERE\s+(\w+)\s*=\s*\?\s+AND\s+(\w+)\s*=\s*\?\s*;?$", RegexOptions.IgnoreCase)
            If Not m.Success Then
                Throw New NotSupportedException(commandText)
            End If
            Dim table As New DbaseTable(Path.Combine(connection.Folder, m.Groups(1).Value))
            Return table.Update(m.Groups(2).Value, m.Groups(3).Value, {m.Groups(4).Value, m.Groups(5).Value}, {Parameters(0).Value, Parameters(1).Value})
        End Function

        Friend Function Fill(ByVal target As DataTable) As Integer
            Dim m As Match = Regex.Match(commandText, "^SELECT\s+\*\s+FROM\s+(\S+?)\s*;?$", RegexOptions.IgnoreCase)
            If Not m.Success Then
                Throw New NotSupportedException(commandText)
            End If
            Return New DbaseTable(Path.Combine(connection.Folder, m.Groups(1).Value)).Fill(target)
        End Function
    End Class

    Public Class OleDbDataAdapter

        Private ReadOnly selectCommand As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.selectCommand = selectCommand
        End Sub

        ''' <summary>
        ''' Appends the rows to the DataSet's table of that name, made on the first call.
        ''' </summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then
                dataSet.Tables.Add(srcTable)
            End If
            Return selectCommand.Fill(dataSet.Tables(srcTable))
        End Function
    End Class

    ''' <summary>
    ''' The program never updates through the adapter, so there are no commands to build.
    ''' </summary>
    Public Class OleDbCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
        End Sub
    End Class

    ''' <summary>
    ''' A dBASE IV file: a 32-byte header (record count at 4, header and record length at 8 and 10),
    ''' 32-byte field descriptors up to 0x0D, then fixed-length records whose first byte is "*" for a
    ''' deleted record.
    ''' </summary>
    Friend Class DbaseTable

        Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

        Private ReadOnly fileName As String
        Private ReadOnly data As Byte()
        Private ReadOnly names As New List(Of String)
        Private ReadOnly types As New List(Of Char)
        Private ReadOnly offsets As New List(Of Integer)
        Private ReadOnly lengths As New List(Of Integer)

        Friend Sub New(ByVal fileName As String)
            Dim pos As Integer = 32
            Dim offset As Integer = 1
            Me.fileName = fileName
            ' Shared as Jet shares it: a watcher may read while a writer still holds the file.
            Using stream As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), buffer As New MemoryStream()
                stream.CopyTo(buffer)
                data = buffer.ToArray()
            End Using
            While data(pos) <> &HD
                names.Add(Ansi.GetString(data, pos, 11).Split(ChrW(0))(0))
                types.Add(ChrW(data(pos + 11)))
                offsets.Add(offset)
                lengths.Add(data(pos + 16))
                offset += data(pos + 16)
                pos += 32
            End While
        End Sub

        Private ReadOnly Property Records() As IEnumerable(Of Integer)
            Get
                Dim starts As New List(Of Integer)
                Dim recordLength As Integer = BitConverter.ToUInt16(data, 10)
                For n As Integer = 0 To BitConverter.ToInt32(data, 4) - 1
                    Dim start As Integer = BitConverter.ToUInt16(data, 8) + n * recordLength
                    If data(start) <> AscW("*"c) Then
                        starts.Add(start)
                    End If
                Next
                Return starts
            End Get
        End Property

        Private Function Text(ByVal start As Integer, ByVal field As Integer) As String
            Return Ansi.GetString(data, start + offsets(field), lengths(field)).Trim()
        End Function

        Private Function Field(ByVal name As String) As Integer
            Dim index As Integer = names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If index < 0 Then
                Throw New ArgumentException("No such column: " + name)
            End If
            Return index
        End Function

        ''' <summary>
        ''' Character fields come as trimmed strings, numeric ones (N, F) as Double, blank ones as
        ''' DBNull.
        ''' </summary>
        Friend Function Fill(ByVal target As DataTable) As Integer
            Dim count As Integer = 0
            For f As Integer = target.Columns.Count To names.Count - 1
                target.Columns.Add(names(f), If(types(f) = "N"c OrElse types(f) = "F"c, GetType(Double), GetType(String)))
            Next
            For Each start As Integer In Records
                Dim values(names.Count - 1) As Object
                For f As Integer = 0 To names.Count - 1
                    Dim value As String = Text(start, f)
                    If value = "" Then
                        values(f) = DBNull.Value
                    ElseIf target.Columns(f).DataType Is GetType(Double) Then
                        values(f) = Double.Parse(value, CultureInfo.InvariantCulture)
                    Else
                        values(f) = value
                    End If
                Next
                target.Rows.Add(values)
                count += 1
            Next
            Return count
        End Function

        ''' <summary>
        ''' Writes the text in place into the column of every record whose two key columns equal the
        ''' values, and returns how many it changed.
        ''' </summary>
        Friend Function Update(ByVal column As String, ByVal value As String, ByVal keys As String(), ByVal keyValues As Object()) As Integer
            Dim target As Integer = Field(column)
            Dim bytes As Byte() = Ansi.GetBytes(value.PadRight(lengths(target)).Substring(0, lengths(target)))
            Dim count As Integer = 0
            Using stream As New FileStream(fileName, FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
                For Each start As Integer In Records
                    If Text(start, Field(keys(0))) = CStr(keyValues(0)) AndAlso Text(start, Field(keys(1))) = CStr(keyValues(1)) Then
                        stream.Seek(start + offsets(target), SeekOrigin.Begin)
                        stream.Write(bytes, 0, bytes.Length)
                        count += 1
                    End If
                Next
            End Using
            Return count
        End Function
    End Class

End Namespace
