' Combines a GUID key and a version key into one composite key whose text form, hash code,
' emptiness and clearing are all derived from those two parts. Both parts are created with the
' instance. Each constructor calls Init last, so the parts' filters are appended to the inherited
' Filters collection. The Guid, Ver, VerVal and VerText properties forward straight to the parts,
' so no separate copy of the GUID or version has to be kept in sync.
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization

Public MustInherit Class StudyBuddyKey
    Inherits Key

    Private _guidKey As New GuidKey
    Private _verKey As New VersionKey

    Public ReadOnly Property GuidKey() As GuidKey
        Get
            Return _guidKey
        End Get
    End Property

    Public ReadOnly Property VersionKey() As VersionKey
        Get
            Return _verKey
        End Get
    End Property

    Public Property Guid() As System.Guid
        Get
            Return GuidKey.Guid
        End Get
        Set(ByVal Value As System.Guid)
            GuidKey.Guid = Value
        End Set
    End Property

    Public Property Ver() As Version
        Get
            Return VersionKey.Ver
        End Get
        Set(ByVal Value As Version)
            VersionKey.Ver = Value
        End Set
    End Property

    Public Property VerVal() As Integer
        Get
            Return VersionKey.Val
        End Get
        Set(ByVal Value As Integer)
            VersionKey.Val = Value
        End Set
    End Property

    Public Property VerText() As String
        Get
            Return VersionKey.VerText
        End Get
        Set(ByVal Value As String)
            VersionKey.VerText = Value
        End Set
    End Property

    Private Sub Init()
        Filters.AddRange(GuidKey.Filters)
        Filters.AddRange(VersionKey.Filters)
    End Sub

    Public Sub New()
        MyBase.New()
        Init()
    End Sub

    Public Sub New(ByVal g As System.Guid, ByVal v As Version)
        MyBase.New()
        Guid = g
        ' Stores a clone of v, so the key does not share the caller's Version instance.
        Ver = v.Clone
        Init()
    End Sub

    Public Overrides Function ToString() As String
        Return GuidKey.ToString & "." & VersionKey.ToString
    End Function

    Public Overrides Sub Clear()
        GuidKey.Clear()
        VersionKey.Clear()
    End Sub

    Public Overrides ReadOnly Property IsEmpty() As Boolean
        Get
            ' A key counts as empty when either part is empty, not only when both are.
            Return GuidKey.IsEmpty Or VersionKey.IsEmpty
        End Get
    End Property

    Public Overrides Function GetHashCode() As Integer
        ' Hashing the "guid.version" text gives two keys with equal parts the same hash, which is
        ' how StudyBuddyList decides they are duplicates.
        Return ToString.GetHashCode()
    End Function
End Class
