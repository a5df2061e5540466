' Stand-in for System.Data.OracleClient: no Oracle server or client can be had here.
' It hands every call on to MariaDB (through MySqlConnector) with the session's sql_mode set to
' ORACLE, so that NVL, SYSDATE, TO_CHAR and DUAL work as the program writes them, and to
' ONLY_FULL_GROUP_BY, so that a count mixed with plain columns fails as it does in Oracle. Oracle's
' "(+)" outer join is turned into a LEFT JOIN and ':name' binds into '@name'.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports MySqlConnector

Namespace System.Data.OracleClient

    Public NotInheritable Class OracleConnection
        Implements IDisposable

        Friend ReadOnly mcnn As New MySqlConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return mcnn.ConnectionString
            End Get
            Set(ByVal value As String)
                mcnn.ConnectionString = value
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return mcnn.State
            End Get
        End Property

        Public Sub Open()
            mcnn.Open()
            Using cmd As New MySqlCommand("SET SESSION sql_mode='ORACLE,ONLY_FULL_GROUP_BY'", mcnn)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            mcnn.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mcnn.Dispose()
        End Sub
    End Class

    Public NotInheritable Class OracleCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property Connection As OracleConnection
        Public ReadOnly Property Parameters As New OracleParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OracleConnection)
            Me.CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteReader() As OracleDataReader
            ' With no Connection set this throws NullReferenceException, whereas the real
            ' OracleCommand throws InvalidOperationException. The text that is sent is the
            ' ToMariaDB rewrite, not CommandText as written.
            Dim cmd As New MySqlCommand(ToMariaDB(CommandText), Connection.mcnn)
            For Each p As KeyValuePair(Of String, Object) In Parameters.mlst
                cmd.Parameters.AddWithValue("@" & p.Key.TrimStart(":"c), p.Value)
            Next
            Return New OracleDataReader(cmd.ExecuteReader())
        End Function

        ' Oracle's outer join: "from T1 A, T2 B ... and X = B.COL(+)" becomes
        ' "from (T1 A) left join T2 B on (X = B.COL)" with the same rows.
        Friend Shared Function ToMariaDB(ByVal strSQL As String) As String
            Dim rxCond As New Regex("\s+and\s+([\w.]+)\s*=\s*(\w+)\.(\w+)\s*\(\+\)", RegexOptions.IgnoreCase)
            Dim dicOn As New Dictionary(Of String, List(Of String))
            For Each m As Match In rxCond.Matches(strSQL)
                Dim strAlias As String = m.Groups(2).Value.ToUpper
                If Not dicOn.ContainsKey(strAlias) Then dicOn(strAlias) = New List(Of String)
                dicOn(strAlias).Add(m.Groups(1).Value & " = " & m.Groups(2).Value & "." & m.Groups(3).Value)
            Next
            strSQL = rxCond.Replace(strSQL, "")
            If dicOn.Count > 0 Then
                Dim mFrom As Match = Regex.Match(strSQL, "\sfrom\s+(.+?)\s+where\s", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Dim lstInner As New List(Of String)
                Dim strJoin As String = ""
                For Each strTable As String In mFrom.Groups(1).Value.Split(","c)
                    Dim strParts() As String = strTable.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim strAlias As String = strParts(strParts.Length - 1).ToUpper
                    If dicOn.ContainsKey(strAlias) Then
                        strJoin &= " left join " & strTable.Trim & " on (" & String.Join(" and ", dicOn(strAlias)) & ")"
                    Else
                        lstInner.Add(strTable.Trim)
                    End If
                Next
                ' Worked case: 'select A.X from T1 A, T2 B where A.K = 1 and A.ID = B.ID(+)'
                ' leaves dicOn with B mapped to 'A.ID = B.ID'. The from list splits into 'T1 A'
                ' and 'T2 B', and the result is 'select A.X from (T1 A) left join T2 B on (A.ID =
                ' B.ID) where A.K = 1'.
                strSQL = strSQL.Substring(0, mFrom.Groups(1).Index) & "(" & String.Join(", ", lstInner) & ")" & strJoin _
                        & strSQL.Substring(mFrom.Groups(1).Index + mFrom.Groups(1).Length)
            End If
            ' :name binds outside quoted text
            Return Regex.Replace(strSQL, "('[^']*')|:(\w+)", Function(m) If(m.Groups(1).Success, m.Value, "@" & m.Groups(2).Value))
        End Function

        ''' <summary>
        ''' Does nothing in this stub, unlike the real OracleCommand, whose Dispose releases the
        ''' command's resources.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public NotInheritable Class OracleParameterCollection
        Friend ReadOnly mlst As New List(Of KeyValuePair(Of String, Object))

        ''' <summary>
        ''' Returns nothing here, whereas the real AddWithValue returns the OracleParameter it adds.
        ''' The name is only stored, and ExecuteReader later sends it to MariaDB as '@' plus the
        ''' name with its leading colons removed.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            mlst.Add(New KeyValuePair(Of String, Object)(parameterName, value))
        End Sub

        Public Sub Clear()
            mlst.Clear()
        End Sub
    End Class

    ' Hands every read on to MariaDB's reader; DataTable.Load reads through DbDataReader.
    Public NotInheritable Class OracleDataReader
        Inherits DbDataReader

        Private ReadOnly mdr As DbDataReader

        Friend Sub New(ByVal dr As DbDataReader)
            mdr = dr
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return mdr.Depth
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mdr.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mdr.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mdr.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mdr.RecordsAffected
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return mdr(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return mdr(name)
            End Get
        End Property
        Public Overrides Sub Close()
            mdr.Close()
        End Sub
        Public Overrides Function GetSchemaTable() As DataTable
            Return mdr.GetSchemaTable()
        End Function
        Public Overrides Function NextResult() As Boolean
            Return mdr.NextResult()
        End Function
        Public Overrides Function Read() As Boolean
            Return mdr.Read()
        End Function
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return mdr.GetBoolean(ordinal)
        End Function
        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return mdr.GetByte(ordinal)
        End Function
        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Return mdr.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return mdr.GetChar(ordinal)
        End Function
        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Return mdr.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return mdr.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return mdr.GetDateTime(ordinal)
        End Function
        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return mdr.GetDecimal(ordinal)
        End Function
        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return mdr.GetDouble(ordinal)
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return mdr.GetFieldType(ordinal)
        End Function
        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return mdr.GetFloat(ordinal)
        End Function
        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return mdr.GetGuid(ordinal)
        End Function
        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return mdr.GetInt16(ordinal)
        End Function
        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return mdr.GetInt32(ordinal)
        End Function
        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return mdr.GetInt64(ordinal)
        End Function
        Public Overrides Function GetName(ordinal As Integer) As String
            Return mdr.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Return mdr.GetOrdinal(name)
        End Function
        Public Overrides Function GetString(ordinal As Integer) As String
            Return mdr.GetString(ordinal)
        End Function
        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return mdr.GetValue(ordinal)
        End Function
        Public Overrides Function GetValues(values() As Object) As Integer
            Return mdr.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return mdr.IsDBNull(ordinal)
        End Function
    End Class

End Namespace
