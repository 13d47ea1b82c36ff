' Stand-in for Active Directory and its Windows client (ADSI): subtree searches over the LDIF file of
' DirectoryFile.vb.
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized

Namespace System.DirectoryServices

    Public Class DirectorySearcher
        Implements IDisposable

        Public Property SearchRoot() As DirectoryEntry
        Public Property Filter() As String = "(objectClass=*)"
        Public ReadOnly Property PropertiesToLoad() As New StringCollection
        ''' <summary>
        ''' Kept but never read in this stub: every match comes back in one pass, whereas the real
        ''' class pages the search by this size.
        ''' </summary>
        Public Property PageSize() As Integer
        Public Property CacheResults() As Boolean = True

        ''' <summary>
        ''' Every object at or under the search root's DN that the filter matches, in file order.
        ''' </summary>
        Public Function FindAll() As SearchResultCollection
            ' A SearchRoot left unset fails here, whereas the real class then searches the current
            ' domain.
            Dim rootDN As String = SearchRoot.DN
            Dim host As String = SearchRoot.Path.Substring(0, SearchRoot.Path.Length - rootDN.Length)
            Dim loaded(PropertiesToLoad.Count - 1) As String
            PropertiesToLoad.CopyTo(loaded, 0)
            Dim found As New List(Of SearchResult)
            For Each entry As DirectoryObject In DirectoryFile.Load()
                Dim underRoot As Boolean = rootDN.Length = 0 OrElse entry.DN.Equals(rootDN, StringComparison.OrdinalIgnoreCase) _
                    OrElse entry.DN.EndsWith("," & rootDN, StringComparison.OrdinalIgnoreCase)
                If underRoot AndAlso DirectoryFile.Matches(Filter, entry) Then found.Add(New SearchResult(host & entry.DN, entry, loaded))
            Next
            Return New SearchResultCollection(found, loaded)
        End Function

        ''' <summary>
        ''' The first match, or Nothing when nothing matches.
        ''' </summary>
        Public Function FindOne() As SearchResult
            Return FindAll().FirstOrDefault
        End Function

        ''' <summary>
        ''' Empty in this stub; the real Dispose releases the native search handle.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SearchResultCollection
        Inherits ReadOnlyCollection(Of SearchResult)
        Implements IDisposable

        Private ReadOnly _PropertiesLoaded() As String

        Friend Sub New(ByVal Results As IList(Of SearchResult), ByVal PropertiesLoaded() As String)
            MyBase.New(Results)
            _PropertiesLoaded = PropertiesLoaded
        End Sub

        Public ReadOnly Property PropertiesLoaded() As String()
            Get
                Return _PropertiesLoaded
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SearchResult
        Private ReadOnly _Path As String
        Private ReadOnly _Properties As New ResultPropertyCollection

        ''' <summary>
        ''' Holds the attributes named in PropertiesLoaded, or all of them when none is named.
        ''' </summary>
        Friend Sub New(ByVal Path As String, ByVal Entry As DirectoryObject, ByVal PropertiesLoaded() As String)
            _Path = Path
            For Each pair As KeyValuePair(Of String, List(Of String)) In Entry.Attributes
                If PropertiesLoaded.Length = 0 OrElse PropertiesLoaded.Contains(pair.Key, StringComparer.OrdinalIgnoreCase) Then
                    _Properties.Add(pair.Key, New ResultPropertyValueCollection(pair.Value.Select(Function(v) DirectoryFile.Typed(pair.Key, v)).ToList))
                End If
            Next
        End Sub

        Public ReadOnly Property Path() As String
            Get
                Return _Path
            End Get
        End Property

        Public ReadOnly Property Properties() As ResultPropertyCollection
            Get
                Return _Properties
            End Get
        End Property

        Public Function GetDirectoryEntry() As DirectoryEntry
            Return New DirectoryEntry(_Path)
        End Function
    End Class

    ''' <summary>
    ''' A result's attributes by name, without regard to case; one that is not set gives no values.
    ''' </summary>
    Public Class ResultPropertyCollection
        Inherits Dictionary(Of String, ResultPropertyValueCollection)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal Name As String) As ResultPropertyValueCollection
            Get
                If ContainsKey(Name) Then Return MyBase.Item(Name)
                Return New ResultPropertyValueCollection(New List(Of Object))
            End Get
        End Property
    End Class

    Public Class ResultPropertyValueCollection
        Inherits ReadOnlyCollection(Of Object)

        Friend Sub New(ByVal Values As IList(Of Object))
            MyBase.New(Values)
        End Sub
    End Class

End Namespace
