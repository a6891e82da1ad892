' Presents the language lookup table as Language objects. A lazily created, shared
' ClientTableLanguage supplies the rows. On first access, All builds one cached LanguageList from
' those rows. The overrides below map between a Language and its typed row, and find that row by
' id, for the inherited StudyBuddyObject logic. LanguageList maps in both directions between an
' Integer id and its Language object.
Imports StudyBuddy.Common
Imports StudyBuddy.DataAccess

Public Class Language
    Inherits StudyBuddyObject

    Private Shared _tbl As StudyBuddy.DataAccess.ClientTableLanguage
    Private Shared _all As LanguageList

    Dim m_lLanguageId As Integer
    Dim m_sLanguage As String
    Dim sTable As String = "tblLanguage"

    Public Shared ReadOnly Property Tbl() As ClientTableLanguage
        Get
            ' Created on first use and then shared by every Language instance.
            If _tbl Is Nothing Then
                _tbl = New ClientTableLanguage
            End If
            Return _tbl
        End Get
    End Property

    Private Shared Sub LoadAll()
        ' The lock and the null check together make sure the list is built only once, even if
        ' several threads reach All at the same time. After that, later calls return at once.
        SyncLock GetType(Language)
        If _all Is Nothing Then
            _all = New LanguageList()
            For Each row As ClientDbLanguage._TableRow In Tbl.LanguageDataSet._Table
                ' Each entry is created through the Id constructor, which runs the inherited Load
                ' for that id.
                _all.Add(New Language(row.LanguageId))
            Next
        End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' No return type is declared, so this returns Object. The first call builds the cache through
    ''' All.
    ''' </summary>
    Public Shared Function GetById(ByVal id As Integer)
        Return All.GetById(id)
    End Function

    Public Shared ReadOnly Property All() As StudyBuddy.BusinessLogic.LanguageList
        Get
            LoadAll()
            Return _all
        End Get
    End Property

    Public Property Id() As Integer
        Get
            Return m_lLanguageId
        End Get
        Set(ByVal value As Integer)
            Me.m_lLanguageId = value
        End Set
    End Property

    ''' <summary>
    ''' The property is typed Object but backed by a String field, so any assigned value is
    ''' converted to String.
    ''' </summary>
    Public Property Language() As Object
        Get
            Return m_sLanguage
        End Get
        Set(ByVal Value As Object)
            m_sLanguage = Value
        End Set
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The id is taken as Long but stored in an Integer field. A value outside the Integer range
    ''' raises an OverflowException before Load runs.
    ''' </summary>
    Public Sub New(ByVal Id As Long)
        m_lLanguageId = Id
        Load()
    End Sub

    Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
        Get
            Return GetRowById(m_lLanguageId)
        End Get
    End Property

    Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
        Dim r As ClientDbLanguage._TableRow = CType(row, ClientDbLanguage._TableRow)
        r.Language = m_sLanguage
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
        Dim r As ClientDbLanguage._TableRow = CType(row, ClientDbLanguage._TableRow)
        m_sLanguage = r.Language
    End Sub

    ''' <summary>
    ''' Clears the name to an empty string rather than to Nothing.
    ''' </summary>
    Protected Overrides Sub SetPropertiesToNull()
        m_sLanguage = ""
    End Sub

    Private Function GetRowById(ByVal lvlId As Integer) As ClientDbLanguage._TableRow
        Return Tbl.LanguageDataSet._Table.FindByLanguageId(lvlId)
    End Function
    Protected Overrides ReadOnly Property Table() As StudyBuddy.DataAccess.Table
        Get
            Return Tbl
        End Get
    End Property

End Class

Public Class LanguageList
    Inherits StudyBuddyPairList

    ''' <summary>
    ''' Works in both directions. An Integer such as 3 returns, through GetById, the Language whose
    ''' Id is 3, and passing that Language returns 3. Any other argument is cast to Language and
    ''' throws InvalidCastException if it is not one.
    ''' </summary>
    Public Overrides Function GetPartner(ByVal obj As Object) As Object
        If obj.GetType() Is GetType(Integer) Then
            Return Language.GetById(obj)
        Else
            Dim lang As Language = obj
            Return lang.Id
        End If
    End Function

End Class
