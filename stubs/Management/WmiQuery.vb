Imports System.Globalization
Imports System.Text.RegularExpressions

' Stand-in for WMI (System.Management) off Windows: reads the WQL that the project issues,
'   SELECT cols FROM class [WHERE key='value' | key=number]
'   ASSOCIATORS OF {class.key='value'} WHERE ResultClass=class
' and picks the answering rows from the class table in WmiClasses.vb.
Namespace System.Management

    Friend Module WmiQuery
        Private Const Literal As String = "(?<val>'(?:[^'\\]|\\.)*'|""(?:[^""\\]|\\.)*""|[^\s'""}]+)"
        ''' <summary>
        ''' Only one equality test can follow WHERE, so a query that WMI accepts with AND, OR, LIKE,
        ''' &lt;&gt; or IS NULL matches neither pattern here and throws Invalid query.
        ''' </summary>
        Private ReadOnly SelectRx As New Regex("^\s*SELECT\s+(?<cols>.+?)\s+FROM\s+(?<cls>\w+)(?:\s+WHERE\s+(?<key>\w+)\s*=\s*" & Literal & ")?\s*$", RegexOptions.IgnoreCase)
        Private ReadOnly AssocRx As New Regex("^\s*ASSOCIATORS\s+OF\s+\{\s*(?<cls>\w+)\.(?<key>\w+)\s*=\s*" & Literal & "\s*\}\s+WHERE\s+ResultClass\s*=\s*(?<res>\w+)\s*$", RegexOptions.IgnoreCase)

        Friend Function Run(scope As String, query As String) As List(Of ManagementObject)
            Dim m As Match = SelectRx.Match(query)
            If m.Success Then
                Dim cls As WmiClass = Find(scope, m.Groups("cls").Value)
                Dim cols As String() = cls.Columns
                If m.Groups("cols").Value.Trim() <> "*" Then cols = m.Groups("cols").Value.Split(","c).Select(Function(c) c.Trim()).ToArray()
                If cols.Any(Function(c) Not cls.Columns.Contains(c, StringComparer.OrdinalIgnoreCase)) Then Throw New ManagementException("Invalid query")
                Return Matching(cls, m).Select(Function(r) ToObject(r, cols)).ToList()
            End If
            m = AssocRx.Match(query)
            If Not m.Success Then Throw New ManagementException("Invalid query")
            Dim src As WmiClass = Find(scope, m.Groups("cls").Value)
            Dim res As WmiClass = Find(scope, m.Groups("res").Value)
            Dim sources As List(Of Dictionary(Of String, Object)) = Matching(src, m)
            If sources.Count = 0 Then Throw New ManagementException("Not found")
            Dim found As New List(Of Dictionary(Of String, Object))
            For Each r As Dictionary(Of String, Object) In res.Rows()
                For Each l As String() In Links
                    ' A link joins its two classes either way round.
                    For Each s As Dictionary(Of String, Object) In sources
                        If (Same(l(0), src.Name) AndAlso Same(l(2), res.Name) AndAlso Same(s(l(1)), r(l(3)))) OrElse
                           (Same(l(2), src.Name) AndAlso Same(l(0), res.Name) AndAlso Same(s(l(3)), r(l(1)))) Then
                            If Not found.Contains(r) Then found.Add(r)
                        End If
                    Next
                Next
            Next
            Return found.Select(Function(r) ToObject(r, res.Columns)).ToList()
        End Function

        Private Function Find(scope As String, name As String) As WmiClass
            Dim cls As WmiClass = Nothing
            ' A scope naming a namespace that does not exist throws Invalid class here, where WMI
            ' reports an invalid namespace.
            If Not Classes.TryGetValue(name, cls) OrElse Not scope.TrimEnd("\"c).EndsWith(cls.Scope, StringComparison.OrdinalIgnoreCase) Then
                Throw New ManagementException("Invalid class")
            End If
            Return cls
        End Function

        ' The rows whose key property equals the literal; every row when the query has no condition.
        Private Function Matching(cls As WmiClass, m As Match) As List(Of Dictionary(Of String, Object))
            If Not m.Groups("key").Success Then Return cls.Rows()
            Dim key As String = m.Groups("key").Value
            If Not cls.Columns.Contains(key, StringComparer.OrdinalIgnoreCase) Then Throw New ManagementException("Invalid query")
            Dim val As String = m.Groups("val").Value
            If val.StartsWith("'") OrElse val.StartsWith("""") Then val = Regex.Replace(val.Substring(1, val.Length - 2), "\\(.)", "$1")
            Return cls.Rows().Where(Function(r) Same(r(key), val)).ToList()
        End Function

        ' WQL compares strings without regard to case; numbers and booleans compare by their text.
        Private Function Same(a As Object, b As Object) As Boolean
            Return a IsNot Nothing AndAlso b IsNot Nothing AndAlso
                String.Equals(Convert.ToString(a, CultureInfo.InvariantCulture), Convert.ToString(b, CultureInfo.InvariantCulture), StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function ToObject(row As Dictionary(Of String, Object), cols As String()) As ManagementObject
            Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each c As String In cols
                values(c) = If(row.ContainsKey(c), row(c), Nothing)
            Next
            Return New ManagementObject(values)
        End Function
    End Module

End Namespace
