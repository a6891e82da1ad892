' Defines keys over the test and module columns. TestVerKey and ModuleVerKey build on
' StudyBuddyKey and only name its GUID and version filter columns (TestId/TestVer,
' ModuleId/ModuleVer); TestKey and ModuleKey hold a single GuidKey on TestId or ModuleId;
' TestModuleKey pairs a TestVerKey with a ModuleVerKey and appends both sets of filters to its
' own. The Clone overrides return a blank key when the source is empty and otherwise rebuild one
' from its GUID, plus its version where it has one, and the composite keys store those clones as
' their components.
Imports StudyBuddy.Common
Public Class TestModuleKey
    Inherits Key
#Region "Constructors"
    Public Sub New()
        Init()
    End Sub
    ''' <summary>
    ''' Runs from both constructors after the fields hold their final objects, taking the filters of
    ''' whatever keys they reference at that moment.
    ''' </summary>
    Public Sub Init()
        Filters.AddRange(TestKey.Filters)
        Filters.AddRange(ModuleKey.Filters)
    End Sub
    ''' <summary>
    ''' TestVerKey.Clone and ModuleVerKey.Clone build new key objects (blank ones when the source is
    ''' empty), so this key never holds the caller's key objects.
    ''' </summary>
    Public Sub New(ByVal test As TestVerKey, ByVal mdl As ModuleVerKey)
        _testKey = CType(test.Clone, TestVerKey)
        _modKey = CType(mdl.Clone, ModuleVerKey)
        Init()
    End Sub
#End Region
#Region "Class Members"
    Private _testKey As New TestVerKey
    Private _modKey As New ModuleVerKey
#End Region
#Region "Properties"
    Public ReadOnly Property TestKey() As TestVerKey
        Get
            Return _testKey
        End Get
    End Property
    Public ReadOnly Property ModuleKey() As ModuleVerKey
        Get
            Return _modKey
        End Get
    End Property
    Public Property TestId() As Guid
        Get
            Return TestKey.Guid
        End Get
        Set(ByVal Value As Guid)
            TestKey.Guid = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the exam keys, the setter replaces the test key's Ver with Value.Clone instead of
    ''' copying only Val into the existing version.
    ''' </summary>
    Public Property TestVer() As Version
        Get
            Return TestKey.Ver
        End Get
        Set(ByVal Value As Version)
            TestKey.Ver = Value.Clone
        End Set
    End Property
    Public Property TestVerVal() As Integer
        Get
            Return TestKey.VerVal
        End Get
        Set(ByVal Value As Integer)
            TestKey.VerVal = Value
        End Set
    End Property
    Public Property ModuleId() As Guid
        Get
            Return ModuleKey.Guid
        End Get
        Set(ByVal Value As Guid)
            ModuleKey.Guid = Value
        End Set
    End Property
    ''' <summary>
    ''' Same as TestVer: the module key's Ver is replaced with Value.Clone.
    ''' </summary>
    Public Property ModuleVer() As Version
        Get
            Return ModuleKey.Ver
        End Get
        Set(ByVal Value As Version)
            ModuleKey.Ver = Value.Clone
        End Set
    End Property
    Public Property ModuleVerVal() As Integer
        Get
            Return ModuleKey.VerVal
        End Get
        Set(ByVal Value As Integer)
            ModuleKey.VerVal = Value
        End Set
    End Property
#End Region
#Region "Methods"
    Public Overrides Function ToString() As String
        Return TestKey.ToString + "-" + ModuleKey.ToString
    End Function
    Public Overrides Sub Clear()
        _testKey.Clear()
        _modKey.Clear()
    End Sub
    ''' <summary>
    ''' Empty when either the test or the module part is empty.
    ''' </summary>
    Public Overrides ReadOnly Property IsEmpty() As Boolean
        Get
            Return _testKey.IsEmpty Or _modKey.IsEmpty
        End Get
    End Property
    ''' <summary>
    ''' Passes the fields to the two-key constructor, which clones them again.
    ''' </summary>
    Public Overrides Function Clone() As Key
        Return New TestModuleKey(_testKey, _modKey)
    End Function
#End Region
End Class
Public Class TestVerKey
    Inherits StudyBuddyKey
#Region "Constructors"
    ''' <summary>
    ''' Names the inherited GUID and version filter columns; the two-argument constructor calls it
    ''' only after MyBase.New(g, v) has run.
    ''' </summary>
    Private Sub Init()
        GuidKey.Filter.ColumnName = "TestId"
        VersionKey.Filter.ColumnName = "TestVer"
    End Sub
    Public Sub New()
        Init()
    End Sub
    Public Sub New(ByVal g As Guid, ByVal v As Version)
        MyBase.New(g, v) : Init()
        If IsEmpty Then
        End If
    End Sub
#End Region
#Region "Properties"
    Public Property TestId() As Guid
        Get
            Return Guid
        End Get
        Set(ByVal Value As Guid)
            Guid = Value
            If IsEmpty Then
            End If
        End Set
    End Property
    Public Property TestVerVal() As Integer
        Get
            Return VerVal
        End Get
        Set(ByVal Value As Integer)
            VerVal = Value
            If IsEmpty Then
            End If
        End Set
    End Property
#End Region
#Region "Methods"
    ''' <summary>
    ''' An empty key clones to a blank TestVerKey, so any GUID or version it partly holds is
    ''' dropped; otherwise a new key is built from the current Guid and Ver.
    ''' </summary>
    Public Overrides Function Clone() As Key
        Dim result As Key
        If IsEmpty Then
            result = New TestVerKey()
        Else
            result = New TestVerKey(Guid, Ver)
        End If
        Return result
    End Function
    Public Overrides Sub Clear()
        MyBase.Clear()
    End Sub
    ''' <summary>
    ''' Builds a new TestKey from the GUID on every read and leaves the version out, so changes to
    ''' the returned key do not reach this one.
    ''' </summary>
    Public ReadOnly Property TestKey() As TestKey
        Get
            Return New TestKey(Guid)
        End Get
    End Property
#End Region
End Class
Public Class TestKey
    Inherits Key
#Region "Constructors"
    ''' <summary>
    ''' Field initializers have created _guidKey before this body runs, so Init can name its column.
    ''' </summary>
    Public Sub New()
        Init()
    End Sub
    Public Sub New(ByVal g As Guid)
        Init()
        Guid = g
        If IsEmpty Then
        End If
    End Sub
#End Region
#Region "Class Members"
    ''' <summary>
    ''' The only component; Guid, TestId, IsEmpty, ToString and Clear all work on it.
    ''' </summary>
    Private _guidKey As New GuidKey
#End Region
#Region "Properties"
    Public ReadOnly Property GuidKey() As GuidKey
        Get
            Return _guidKey
        End Get
    End Property
    Public Property Guid() As Guid
        Get
            Return GuidKey.Guid
        End Get
        Set(ByVal Value As Guid)
            GuidKey.Guid = Value
        End Set
    End Property
    Public Property TestId() As Guid
        Get
            Return Guid
        End Get
        Set(ByVal Value As Guid)
            Guid = Value
            If IsEmpty Then
            End If
        End Set
    End Property
#End Region
#Region "Methods"
    Private Sub Init()
        GuidKey.Filter.ColumnName = "TestId"
    End Sub
    ''' <summary>
    ''' Same rule as TestVerKey.Clone: an empty key gives a blank key, otherwise a new one is built
    ''' from the GUID.
    ''' </summary>
    Public Overrides Function Clone() As Key
        Dim result As Key
        If IsEmpty Then
            result = New TestKey()
        Else
            result = New TestKey(Guid)
        End If
        Return result
    End Function
    Public Overrides Sub Clear()
        GuidKey.Clear()
    End Sub
    Public Overrides ReadOnly Property IsEmpty() As Boolean
        Get
            Return GuidKey.IsEmpty
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return GuidKey.ToString
    End Function
    ''' <summary>
    ''' Hashes the GUID key's text, so two TestKeys with equal ToString output hash alike.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return ToString.GetHashCode()
    End Function
#End Region
End Class
Public Class ModuleVerKey
    Inherits StudyBuddyKey
#Region "Constructors"
    ''' <summary>
    ''' Same pattern as TestVerKey with the ModuleId and ModuleVer columns; there is no Clear
    ''' override, so StudyBuddyKey's applies.
    ''' </summary>
    Private Sub Init()
        GuidKey.Filter.ColumnName = "ModuleId"
        VersionKey.Filter.ColumnName = "ModuleVer"
    End Sub
    Public Sub New()
        Init()
    End Sub
    Public Sub New(ByVal g As Guid, ByVal v As Version)
        MyBase.New(g, v)
        Init()
    End Sub
#End Region
#Region "Properties"
    Public Property ModuleId() As Guid
        Get
            Return Guid
        End Get
        Set(ByVal Value As Guid)
            Guid = Value
        End Set
    End Property
    Public Property ModuleVerVal() As Integer
        Get
            Return VerVal
        End Get
        Set(ByVal Value As Integer)
            VerVal = Value
        End Set
    End Property
#End Region
#Region "Methods"

    ''' <summary>
    ''' An empty key gives a blank ModuleVerKey; otherwise a new one is built from Guid and Ver.
    ''' </summary>
    Public Overrides Function Clone() As Key
        Dim result As Key
        If IsEmpty Then
            result = New ModuleVerKey()
        Else
            result = New ModuleVerKey(Guid, Ver)
        End If
        Return result
    End Function
#End Region

End Class
Public Class ModuleKey
    Inherits Key
#Region "Constructors"
    Public Sub New()
        Init()
    End Sub
    Public Sub New(ByVal g As Guid)
        Init()
        Guid = g
    End Sub
#End Region
#Region "Class Members"
    ''' <summary>
    ''' The only component; every member of ModuleKey reads or writes it, and Init names its filter
    ''' column ModuleId.
    ''' </summary>
    Private _guidKey As New GuidKey
#End Region
#Region "Properties"
    Public ReadOnly Property GuidKey() As GuidKey
        Get
            Return _guidKey
        End Get
    End Property
    Public Property Guid() As Guid
        Get
            Return GuidKey.Guid
        End Get
        Set(ByVal Value As Guid)
            GuidKey.Guid = Value
        End Set
    End Property
    Public Property ModuleId() As Guid
        Get
            Return Guid
        End Get
        Set(ByVal Value As Guid)
            Guid = Value
        End Set
    End Property
#End Region
#Region "Methods"
    Private Sub Init()
        GuidKey.Filter.ColumnName = "ModuleId"
    End Sub
    ''' <summary>
    ''' Blank key when empty, otherwise rebuilt from the GUID alone.
    ''' </summary>
    Public Overrides Function Clone() As Key
        Dim result As Key
        If IsEmpty Then
            result = New ModuleKey()
        Else
            result = New ModuleKey(Guid)
        End If
        Return result
    End Function
    Public Overrides Sub Clear()
        GuidKey.Clear()
    End Sub
    Public Overrides ReadOnly Property IsEmpty() As Boolean
        Get
            Return GuidKey.IsEmpty
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return GuidKey.ToString
    End Function
    ''' <summary>
    ''' The hash follows the GUID text, as in TestKey.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return ToString.GetHashCode()
    End Function
#End Region
End Class
