' Maps rows of the region table to NewRegion objects, with a shared table wrapper created on first
' use and a shared list of every region built once. Each NewRegion made with an id loads its name
' from the matching row through the base Load, and RegionList converts between ids and regions.
Imports StudyBuddy.DataAccess

Public Class NewRegion
    Inherits StudyBuddyObject

#Region " Declarations "

    Private Shared _tbl As ClientTableRegion
    Private Shared _all As RegionList
    Private m_lId As Integer
    Private m_sRegion As String

#End Region

#Region " Constructors "

    Public Shared ReadOnly Property Tbl() As ClientTableRegion
        Get
            If _tbl Is Nothing Then
                _tbl = New ClientTableRegion()
            End If
            Return _tbl
        End Get
    End Property

    Private Shared Sub LoadAll()
        ' Locking on the type object means two threads reaching All for the first time still build
        ' the list only once.
        SyncLock GetType(NewRegion)
        If _all Is Nothing Then
            _all = New RegionList
            For Each row As ClientDbRegion._TableRow In Tbl.RegionDataSet._Table
                _all.Add(New NewRegion(row.RegionId))
            Next
        End If
        End SyncLock
    End Sub

    Public Shared ReadOnly Property All() As RegionList
        Get
            LoadAll()
            Return _all
        End Get
    End Property

    Public Shared Function GetById(ByVal id As Integer)
        Return All.GetById(id)
    End Function

#End Region

#Region " Properties "

    Public Property Id() As Integer
        Get
            Return m_lId
        End Get
        Set(ByVal Value As Integer)
            m_lId = Value
        End Set
    End Property

    Public Property Region() As String
        Get
            Return m_sRegion
        End Get
        Set(ByVal Value As String)
            m_sRegion = Value
        End Set
    End Property

#End Region

#Region " Methods "

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Public, so callers can load a single region by id; with no matching row Load blanks the
    ''' name.
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        m_lId = Id
        Load()
    End Sub

    Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
        Get
            Return GetRowById(m_lId)
        End Get
    End Property

    Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
        With DirectCast(row, ClientDbRegion._TableRow)
            ' Only the name is copied; the id is the row key and stays as found.
            ._Region = m_sRegion
        End With
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
        With DirectCast(row, ClientDbRegion._TableRow)
            m_sRegion = ._Region
        End With
    End Sub

    Protected Overrides Sub SetPropertiesToNull()
        m_sRegion = ""
    End Sub

    Private Function GetRowById(ByVal bookId As Integer) As ClientDbRegion._TableRow
        ' Returns Nothing when no row matches, which makes HasRow false so Save inserts instead of
        ' updating.
        Return Tbl.RegionDataSet._Table.FindByRegionId(m_lId)
    End Function

    Protected Overrides ReadOnly Property Table() As Table
        Get
            Return Tbl
        End Get
    End Property

#End Region

End Class


#Region " Collections "

''' <summary>
'''  List of regions
''' </summary>
Public Class RegionList : Inherits StudyBuddyPairList

    Public Sub New()
    End Sub

    ''' <summary>
    ''' An Integer yields the region with that id; any other object is cast to NewRegion and yields
    ''' its Id.
    ''' </summary>
    Public Overrides Function GetPartner(ByVal obj As Object) As Object
        If obj.GetType Is GetType(Integer) Then
            Return NewRegion.GetById(CType(obj, Integer))
        End If
        Dim region As NewRegion = CType(obj, NewRegion)
        Return region.Id
    End Function

End Class

#End Region
