' Stand-in for Active Directory and its Windows client (ADSI), for running AD Support Tools where
' neither is there. The directory is a plain LDIF file: the one the environment variable
' ADSUPPORTTOOLS_DIRECTORY names, else directory.ldif beside the program. It is read afresh for each
' lookup and written back on each change.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace System.DirectoryServices

    ''' <summary>
    ''' One directory object: its DN and its attributes, each a list of values kept as LDIF text.
    ''' </summary>
    Friend Class DirectoryObject
        Public DN As String
        Public Attributes As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)

        Public Function Values(ByVal Name As String) As List(Of String)
            If Not Attributes.ContainsKey(Name) Then Return New List(Of String)
            Return Attributes(Name)
        End Function
    End Class

    Friend Class DirectoryFile

        ' Worked out from the groups' member values and the DN on every load, never written.
        Private Shared ReadOnly Derived() As String = {"memberOf", "distinguishedName"}
        Private Const TimeFormat As String = "yyyyMMddHHmmss'.0Z'"

        Public Shared ReadOnly Property FilePath() As String
            Get
                Dim p As String = Environment.GetEnvironmentVariable("ADSUPPORTTOOLS_DIRECTORY")
                If String.IsNullOrEmpty(p) Then p = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "directory.ldif")
                Return p
            End Get
        End Property

        ''' <summary>
        ''' The part of an "LDAP://host/DN" path after the host.
        ''' </summary>
        Public Shared Function DNOf(ByVal LDAPPath As String) As String
            Dim m As Match = Regex.Match(LDAPPath, "^LDAP://[^/]*/?(.*)$", RegexOptions.IgnoreCase)
            If m.Success Then Return m.Groups(1).Value
            Return LDAPPath
        End Function

        Public Shared Function Load() As List(Of DirectoryObject)
            Dim result As New List(Of DirectoryObject)
            Dim current As DirectoryObject = Nothing
            Dim lines As New List(Of String)
            For Each line As String In File.ReadAllLines(FilePath)
                If line.StartsWith(" ") AndAlso lines.Count > 0 Then
                    lines(lines.Count - 1) &= line.Substring(1)
                ElseIf Not line.StartsWith("#") Then
                    lines.Add(line)
                End If
            Next
            For Each line As String In lines
                If line.Trim.Length = 0 Then
                    current = Nothing
                    Continue For
                End If
                Dim colon As Integer = line.IndexOf(":"c)
                Dim name As String = line.Substring(0, colon)
                Dim value As String
                If line.Substring(colon).StartsWith("::") Then
                    value = Encoding.UTF8.GetString(Convert.FromBase64String(line.Substring(colon + 2).Trim))
                Else
                    value = line.Substring(colon + 1).TrimStart(" "c)
                End If
                If name.Equals("dn", StringComparison.OrdinalIgnoreCase) Then
                    current = New DirectoryObject With {.DN = value}
                    result.Add(current)
                ElseIf current IsNot Nothing Then
                    If Not current.Attributes.ContainsKey(name) Then current.Attributes(name) = New List(Of String)
                    current.Attributes(name).Add(value)
                End If
            Next
            For Each entry As DirectoryObject In result
                entry.Attributes("distinguishedName") = New List(Of String) From {entry.DN}
                For Each memberDN As String In entry.Values("member")
                    Dim member As DirectoryObject = Find(result, memberDN)
                    If member IsNot Nothing Then
                        If Not member.Attributes.ContainsKey("memberOf") Then member.Attributes("memberOf") = New List(Of String)
                        member.Attributes("memberOf").Add(entry.DN)
                    End If
                Next
            Next
            Return result
        End Function

        Public Shared Function Find(ByVal Entries As List(Of DirectoryObject), ByVal DN As String) As DirectoryObject
            Return Entries.Find(Function(e) e.DN.Equals(DN, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Replaces the stored attributes of the object with this DN, stamps modifyTimeStamp with the
        ''' current time as the directory does, and writes the file back.
        ''' </summary>
        Public Shared Sub Update(ByVal DN As String, ByVal Attributes As Dictionary(Of String, List(Of String)))
            Dim entries As List(Of DirectoryObject) = Load()
            Dim entry As DirectoryObject = Find(entries, DN)
            If entry Is Nothing Then Throw New InvalidOperationException("There is no such object on the server: " & DN)
            entry.Attributes = New Dictionary(Of String, List(Of String))(Attributes, StringComparer.OrdinalIgnoreCase)
            entry.Attributes("modifyTimeStamp") = New List(Of String) From {Date.UtcNow.ToString(TimeFormat, Globalization.CultureInfo.InvariantCulture)}

            Dim sb As New StringBuilder
            sb.AppendLine("# Directory of the Active Directory stand-in (stubs/DirectoryServices), written back by it.")
            For Each e As DirectoryObject In entries
                sb.AppendLine()
                AppendLine(sb, "dn", e.DN)
                For Each pair As KeyValuePair(Of String, List(Of String)) In e.Attributes
                    If Not Derived.Contains(pair.Key, StringComparer.OrdinalIgnoreCase) Then
                        For Each v As String In pair.Value
                            AppendLine(sb, pair.Key, v)
                        Next
                    End If
                Next
            Next
            File.WriteAllText(FilePath, sb.ToString)
        End Sub

        Private Shared Sub AppendLine(ByVal sb As StringBuilder, ByVal Name As String, ByVal Value As String)
            If Regex.IsMatch(Value, "^[ :<]|[\r\n]|[^\x20-\x7e]| $") Then
                sb.AppendLine(Name & ":: " & Convert.ToBase64String(Encoding.UTF8.GetBytes(Value)))
            Else
                sb.AppendLine(Name & ": " & Value)
            End If
        End Sub

        ''' <summary>
        ''' Values come back typed as the directory gives them; the rest are strings.
        ''' </summary>
        Public Shared Function Typed(ByVal Name As String, ByVal Value As String) As Object
            Select Case Name.ToLowerInvariant
                Case "lastlogontimestamp"
                    Return Long.Parse(Value)
                Case "useraccountcontrol"
                    Return Integer.Parse(Value)
                Case "modifytimestamp"
                    Return Date.ParseExact(Value, TimeFormat, Globalization.CultureInfo.InvariantCulture)
                Case Else
                    Return Value
            End Select
        End Function

        Public Shared Function Untyped(ByVal Value As Object) As String
            If TypeOf Value Is Date Then Return CDate(Value).ToString(TimeFormat, Globalization.CultureInfo.InvariantCulture)
            Return Convert.ToString(Value, Globalization.CultureInfo.InvariantCulture)
        End Function

#Region " Filters "

        ''' <summary>
        ''' Evaluates an LDAP filter such as (&amp;(objectCategory=user)(!memberof=CN=G,OU=X)) on one
        ''' object. A negation may also be written without inner parentheses, as the Windows client
        ''' takes it.
        ''' </summary>
        Public Shared Function Matches(ByVal Filter As String, ByVal Entry As DirectoryObject) As Boolean
            Dim i As Integer = 0
            Dim result As Boolean = Evaluate(Filter.Trim, i, Entry)
            If i <> Filter.Trim.Length Then Throw New ArgumentException("The search filter is invalid: " & Filter)
            Return result
        End Function

        Private Shared Function Evaluate(ByVal f As String, ByRef i As Integer, ByVal e As DirectoryObject) As Boolean
            If i >= f.Length OrElse f(i) <> "("c Then Throw New ArgumentException("The search filter is invalid: " & f)
            i += 1
            Dim result As Boolean
            Select Case f(i)
                Case "&"c, "|"c
                    Dim isAnd As Boolean = (f(i) = "&"c)
                    i += 1
                    result = isAnd
                    Do While i < f.Length AndAlso f(i) = "("c
                        Dim r As Boolean = Evaluate(f, i, e)
                        result = If(isAnd, result And r, result Or r)
                    Loop
                Case "!"c
                    i += 1
                    result = Not If(f(i) = "("c, Evaluate(f, i, e), Item(f, i, e))
                Case Else
                    result = Item(f, i, e)
            End Select
            If i >= f.Length OrElse f(i) <> ")"c Then Throw New ArgumentException("The search filter is invalid: " & f)
            i += 1
            Return result
        End Function

        ''' <summary>
        ''' One comparison, read up to its closing parenthesis: equality without regard to case,
        ''' presence (attr=*), substrings with *, and the bitwise-AND rule
        ''' attr:1.2.840.113556.1.4.803:=N.
        ''' </summary>
        Private Shared Function Item(ByVal f As String, ByRef i As Integer, ByVal e As DirectoryObject) As Boolean
            Dim closing As Integer = f.IndexOf(")"c, i)
            If closing < 0 Then Throw New ArgumentException("The search filter is invalid: " & f)
            Dim text As String = f.Substring(i, closing - i)
            i = closing
            Dim equals As Integer = text.IndexOf("="c)
            If equals <= 0 Then Throw New ArgumentException("The search filter is invalid: " & f)
            Dim attribute As String = text.Substring(0, equals)
            Dim raw As String = text.Substring(equals + 1)
            Dim values As List(Of String) = e.Values(attribute.Split(":"c)(0))

            If attribute.EndsWith(":") Then
                Dim rule As String = attribute.Split(":"c)(1)
                ' This stub accepts only the bitwise-AND rule; Active Directory also accepts
                ' 1.2.840.113556.1.4.804 (bitwise OR) and 1.2.840.113556.1.4.1941 (in chain),
                ' which throw ArgumentException here.
                If rule <> "1.2.840.113556.1.4.803" Then Throw New ArgumentException("Unsupported matching rule: " & rule)
                Dim mask As Long = Long.Parse(raw)
                Return values.Exists(Function(v) (Long.Parse(v) And mask) = mask)
            End If
            If raw = "*" Then Return values.Count > 0
            Dim pattern As String = "^" & String.Join(".*", raw.Split("*"c).Select(Function(p) Regex.Escape(Unescape(p)))) & "$"
            Return values.Exists(Function(v) Regex.IsMatch(v, pattern, RegexOptions.IgnoreCase Or RegexOptions.Singleline))
        End Function

        Private Shared Function Unescape(ByVal Value As String) As String
            Return Regex.Replace(Value, "\\([0-9a-fA-F]{2})", Function(m) ChrW(Convert.ToInt32(m.Groups(1).Value, 16)))
        End Function

#End Region

    End Class

End Namespace
