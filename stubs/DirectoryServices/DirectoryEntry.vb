' Stand-in for Active Directory and its Windows client (ADSI): a directory object read from and
' written to the LDIF file of DirectoryFile.vb.
Namespace System.DirectoryServices

    ''' <summary>
    ''' The AuthenticationTypes enum in System.DirectoryServices has many members, such as None = 0;
    ''' this stub defines only Secure.
    ''' </summary>
    Public Enum AuthenticationTypes
        Secure = 1
    End Enum

    Public Class DirectoryEntry
        Implements IDisposable

        Private ReadOnly _Path As String
        Private ReadOnly _Properties As New PropertyCollection

        ''' <summary>
        ''' In this stub the file is read at construction, and an object that is missing just leaves
        ''' Properties empty; the real DirectoryEntry binds later and then throws for a missing
        ''' object.
        ''' </summary>
        Public Sub New(ByVal Path As String)
            _Path = Path
            Dim entry As DirectoryObject = DirectoryFile.Find(DirectoryFile.Load(), DN)
            If entry IsNot Nothing Then
                For Each pair As KeyValuePair(Of String, List(Of String)) In entry.Attributes
                    _Properties(pair.Key).AddRange(pair.Value.Select(Function(v) DirectoryFile.Typed(pair.Key, v)))
                Next
            End If
        End Sub

        Public ReadOnly Property Path() As String
            Get
                Return _Path
            End Get
        End Property

        Friend ReadOnly Property DN() As String
            Get
                Return DirectoryFile.DNOf(_Path)
            End Get
        End Property

        Public Property AuthenticationType() As AuthenticationTypes

        Public ReadOnly Property Properties() As PropertyCollection
            Get
                Return _Properties
            End Get
        End Property

        Public Sub CommitChanges()
            Dim attributes As New Dictionary(Of String, List(Of String))
            For Each pair As KeyValuePair(Of String, PropertyValueCollection) In _Properties
                If pair.Value.Count > 0 Then attributes(pair.Key) = pair.Value.Select(AddressOf DirectoryFile.Untyped).ToList
            Next
            DirectoryFile.Update(DN, attributes)
        End Sub

        ''' <summary>
        ''' The group methods IsMember and Add, with the member's ADsPath. Add is written at once.
        ''' </summary>
        Public Function Invoke(ByVal MethodName As String, ByVal ParamArray Args() As Object) As Object
            Dim memberDN As String = DirectoryFile.DNOf(CStr(Args(0)))
            Dim isMember As Boolean = _Properties("member").Any(Function(v) memberDN.Equals(CStr(v), StringComparison.OrdinalIgnoreCase))
            ' This stub handles only IsMember and Add, and a duplicate Add throws
            ' InvalidOperationException; real Invoke reaches any ADSI method and reports errors as
            ' COMException.
            Select Case MethodName
                Case "IsMember"
                    Return isMember
                Case "Add"
                    If isMember Then Throw New InvalidOperationException("The object already exists.")
                    _Properties("member").Add(memberDN)
                    CommitChanges()
                    Return Nothing
                Case Else
                    Throw New NotSupportedException(MethodName)
            End Select
        End Function

        ''' <summary>
        ''' This stub's Dispose is empty, whereas the real one releases the underlying ADSI object.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' An object's attributes by name, without regard to case; naming one that is not set gives an
    ''' empty list to add to.
    ''' </summary>
    Public Class PropertyCollection
        Inherits Dictionary(Of String, PropertyValueCollection)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal PropertyName As String) As PropertyValueCollection
            Get
                If Not ContainsKey(PropertyName) Then MyBase.Item(PropertyName) = New PropertyValueCollection
                Return MyBase.Item(PropertyName)
            End Get
        End Property

        Public Function Contains(ByVal PropertyName As String) As Boolean
            Return ContainsKey(PropertyName) AndAlso MyBase.Item(PropertyName).Count > 0
        End Function
    End Class

    Public Class PropertyValueCollection
        Inherits List(Of Object)

        ''' <summary>
        ''' The single value, Nothing when there is none; setting it replaces every value.
        ''' </summary>
        Public Property Value() As Object
            Get
                If Count = 0 Then Return Nothing
                If Count = 1 Then Return Item(0)
                Return ToArray()
            End Get
            Set(ByVal value As Object)
                ' Setting Nothing in this stub stores one Nothing value, and an array is stored as
                ' one value; the real setter clears on null and adds an array's elements.
                Clear()
                Add(value)
            End Set
        End Property
    End Class

End Namespace
