' Presents the level lookup table as Level objects, each with an age and a grade. A lazily
' created, shared ClientTableLevel supplies the rows. On first access, All fills one cached
' LevelList under a type lock. Because the id constructor is private, only that loading path
' creates loaded Level instances. LevelList translates between an Integer id and its Level.
Imports StudyBuddy.Common
Imports StudyBuddy.DataAccess

Public Class Level
    Inherits StudyBuddyObject

    Private Shared _tbl As StudyBuddy.DataAccess.ClientTableLevel
    Private Shared _all As LevelList

    Dim m_lLevelId As Integer
    Dim m_sAge As String
    Dim m_sGrade As String

    Public Shared ReadOnly Property Tbl() As ClientTableLevel
        Get
            ' One table instance is created on first use and then shared by every Level.
            If _tbl Is Nothing Then
                _tbl = New ClientTableLevel
            End If
            Return _tbl
        End Get
    End Property

    Private Shared Sub LoadAll()
        ' Locking on the Level type, together with the null check, builds the cache only once.
        ' Later calls to All skip the loop.
        SyncLock GetType(Level)
        If _all Is Nothing Then
            _all = New LevelList()
            For Each row As ClientDbLevel._TableRow In Tbl.LevelDataSet._Table
                ' Each row id goes through the private constructor, which runs the inherited Load
                ' for that id.
                _all.Add(New Level(row.LevelId))
            Next
        End If
        End SyncLock
    End Sub

    Public Shared ReadOnly Property All() As StudyBuddy.BusinessLogic.LevelList
        Get
            LoadAll()
            Return _all
        End Get
    End Property

    ''' <summary>
    ''' No return type is declared, so callers receive Object. The first call loads every level
    ''' through All.
    ''' </summary>
    Public Shared Function GetById(ByVal id As Integer)
        Return All.GetById(id)
    End Function

    Public Property Id() As Integer
        Get
            Return m_lLevelId
        End Get
        Set(ByVal value As Integer)
            Me.m_lLevelId = value
        End Set
    End Property

    Public Property Age() As String
        Get
            Return m_sAge
        End Get
        Set(ByVal Value As String)
            m_sAge = Value
        End Set
    End Property

    Public Property Grade() As String
        Get
            Return m_sGrade
        End Get
        Set(ByVal Value As String)
            m_sGrade = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Private, so outside code cannot create a Level bound to an arbitrary id. It can only obtain
    ''' one through All or GetById.
    ''' </summary>
    Private Sub New(ByVal levelId As Integer)
        m_lLevelId = levelId
        Load()
    End Sub

    Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
        Get
            Return GetRowById(m_lLevelId)
        End Get
    End Property

    ''' <summary>
    ''' Only Age and Grade are copied into the row. The id column is not written here.
    ''' </summary>
    Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
        Dim r As ClientDbLevel._TableRow = CType(row, ClientDbLevel._TableRow)
        r.Age = m_sAge
        r.Grade = m_sGrade
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
        Dim r As ClientDbLevel._TableRow = CType(row, ClientDbLevel._TableRow)
        m_sAge = r.Age
        m_sGrade = r.Grade
    End Sub

    ''' <summary>
    ''' Both fields become empty strings, not Nothing.
    ''' </summary>
    Protected Overrides Sub SetPropertiesToNull()
        m_sAge = ""
        m_sGrade = ""
    End Sub

    Private Function GetRowById(ByVal lvlId As Integer) As ClientDbLevel._TableRow
        Return Tbl.LevelDataSet._Table.FindByLevelId(lvlId)
    End Function

    Protected Overrides ReadOnly Property Table() As StudyBuddy.DataAccess.Table
        Get
            Return Tbl
        End Get
    End Property
End Class

Public Class LevelList
    Inherits StudyBuddyPairList

    Public Overrides Function GetPartner(ByVal obj As Object) As Object
        ' An Integer such as 2 returns, through GetById, the Level with Id 2, and passing that
        ' Level returns 2. Anything that is neither an Integer nor a Level fails the cast with
        ' InvalidCastException.
        If obj.GetType() Is GetType(Integer) Then
            Return Level.GetById(obj)
        Else
            Dim Level As Level = obj
            Return Level.Id
        End If
    End Function

End Class
