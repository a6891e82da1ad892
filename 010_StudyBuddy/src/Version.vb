Option Strict On

Imports System.Runtime.InteropServices
Imports System.Xml.Serialization

''' <summary>
''' Keeps a version as a filter key: VersionKey holds one Version and one Filter on column "Ver",
''' and every setter writes into the Version, copies its packed Val into Filter.Operand and marks
''' the key non-empty. Getters call VerifyNotEmpty first, and Clear marks the key empty again.
''' Version packs four byte parts into one Integer through overlapping fields, so Val, the bytes and
''' the dotted Text are views of the same four bytes. Cloning, copying and equality all work through
''' Val.
''' </summary>
Public Class VersionKey
        Inherits Key

    Private _ver As New Version
    Private _filter As New Filter
    Private empty As Boolean = True

    Protected Overridable Sub SetEmpty(ByVal b As Boolean)
        empty = b
    End Sub
    Public Overrides ReadOnly Property IsEmpty() As Boolean
        Get
            Return empty
        End Get
    End Property
    Public ReadOnly Property Filter() As Filter
        Get
            Return _filter
        End Get
    End Property

    Public Property Ver() As Version
        Get
            VerifyNotEmpty()
            Return _ver
        End Get
        Set(ByVal Value As Version)
            ' The key stores a clone, so later changes to the caller's Version do not reach it.
            _ver = Value.Clone
            ' Each setter keeps Filter.Operand in step with Val.
            Filter.Operand = _ver.Val
            SetEmpty(False)
        End Set
    End Property

    Public Property Val() As Integer
        Get
            VerifyNotEmpty()
            Return _ver.Val
        End Get
        Set(ByVal Value As Integer)
            ' Unlike the Ver setter, this changes the held Version in place rather than replacing
            ' it.
            _ver.Val = Value
            Filter.Operand = _ver.Val
            SetEmpty(False)
        End Set
    End Property

    Public Property VerText() As String
        Get
            VerifyNotEmpty()
            Return _ver.Text
        End Get
        Set(ByVal Value As String)
            _ver.Text = Value
            Filter.Operand = _ver.Val
            SetEmpty(False)
        End Set
    End Property

    Private Sub Init()
        ' The key's own Filter is registered in the inherited Filters collection once per
        ' instance, from each constructor.
        Filters.Add(Filter)

        Filter.ColumnName = "Ver"
    End Sub

    Public Sub New()
        MyBase.New()
        Init()
    End Sub

    Public Sub New(ByVal v As Version)
        MyBase.New()
        Init()
        Ver = v
    End Sub

    Public Overrides Function ToString() As String
        Return _ver.ToString()
    End Function

    Public Overrides Sub Clear()
        If Not IsEmpty Then
            ' Zeroing Val resets all four byte parts at once, giving 0.0.0.0.
            _ver.Val = 0
            SetEmpty(True)
        End If
    End Sub

    Public Overrides Function Clone() As Key
        ' Me.Ver goes through VerifyNotEmpty.
        Return New VersionKey(Me.Ver.Clone)
    End Function
End Class


''' <summary>
''' All five fields share offset 0 to 3, so writing any byte part changes Val and writing Val
''' changes every byte part.
''' </summary>
<StructLayout(LayoutKind.Explicit)> Public Class Version
    Public Const DefVerText As String = "1.0.0.0"
    Public Const EmptyVerText As String = "0.0.0.0"

    ''' <summary>
    ''' Every numeric view is XmlIgnore, so only Text is serialized.
    ''' </summary>
    <XmlIgnore(), FieldOffset(0)> Public Val As Integer
    <XmlIgnore(), FieldOffset(0)> Public ModLevel As Byte
    <XmlIgnore(), FieldOffset(1)> Public Build As Byte
    <XmlIgnore(), FieldOffset(2)> Public Release As Byte
    <XmlIgnore(), FieldOffset(3)> Public Major As Byte

    Public Sub New()
        MyBase.New()
        Text = DefVerText
    End Sub

    Public Sub New(ByVal ver As Version)
        MyBase.New()
        ' Copying Val alone copies all four parts, since they share its storage.
        Val = ver.Val
    End Sub

    Public Sub New(ByVal ver As String)
        MyBase.New()
        Text = ver
    End Sub

    Public Sub New(ByVal ver As Byte, ByVal rel As Byte, ByVal bld As Byte, ByVal ml As Byte)
        MyBase.New()
        Major = ver
        Release = rel
        Build = bld
        ModLevel = ml
    End Sub

    Public Sub New(ByVal v As Integer)
        MyBase.New()
        Val = v
    End Sub

    Public Property Text() As String
        Get
            Return GetTextVersion()
        End Get
        Set(ByVal txtver As String)
            Dim verparts() As String = Nothing
            verparts = txtver.Split(New Char() {"."c})
            ' Exactly four dot-separated parts are required. CByte throws on a non-numeric part or
            ' one outside 0-255.
            If verparts.Length <> 4 Then
                Throw New ArgumentException("'" & txtver & "' is not a valid version.")
            End If
            Major = CByte(verparts(0))
            Release = CByte(verparts(1))
            Build = CByte(verparts(2))
            ModLevel = CByte(verparts(3))
        End Set
    End Property

    Private Function GetTextVersion() As String
        Dim result As String = ""
        result = Major.ToString & "." & Release.ToString & "." & Build.ToString & "." & ModLevel.ToString

        Return result
    End Function

    Public Overrides Function ToString() As String
        Return Text
    End Function

    Public Function Clone() As Version
        ' A new instance built from Val, so later changes to either copy don't affect the other.
        Return New Version(Val)
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Only Val is compared. Passing Nothing returns False.
        If obj IsNot Nothing AndAlso obj.GetType() Is GetType(Version) Then
            Dim v As Version = DirectCast(obj, Version)
            Return v.Val = Val
        Else
            Return False
        End If
    End Function

    Public Sub Increment()
        Val = Val + 1
    End Sub

    ''' <summary>
    ''' The copy is incremented, so this instance stays unchanged.
    ''' </summary>
    Public Function GetIncrement() As Version
        ' The copy constructor duplicates Val, so incrementing the copy leaves this instance
        ' unchanged.
        Dim result As New Version(Me)
        result.Increment()
        Return result
    End Function
End Class
