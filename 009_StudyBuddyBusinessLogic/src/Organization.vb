' Maps rows of the organization table to Organization objects and keeps one shared list of them,
' built on first use. All fills that list by creating an Organization for each row id, and each of
' those pulls its values from its row through the base Load. The overridden row hooks let the base
' class copy values between fields and row when loading, saving or inserting. OrganizationList
' converts between ids and objects.
Imports StudyBuddy.DataAccess

Public Class Organization
    Inherits StudyBuddyObject

#Region " Declarations "

    Private Shared _tbl As ClientTableOrganization
    Private Shared _all As OrganizationList
    Private m_lOrganizationId As Integer
    Private m_sOrganizationCode As String
    Private m_sOrganization As String
    Private m_sPassword As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Created on first access and then shared by every Organization, so all lookups and saves go
    ''' through one dataset.
    ''' </summary>
    Public Shared ReadOnly Property Tbl() As ClientTableOrganization
        Get
            If _tbl Is Nothing Then
                _tbl = New ClientTableOrganization()
            End If
            Return _tbl
        End Get
    End Property

    ''' <summary>
    ''' Runs its body only while _all is Nothing, so the list is filled once; each row id goes
    ''' through the private constructor, which finds the row again and copies its values.
    ''' </summary>
    Private Shared Sub LoadAll()
        If _all Is Nothing Then
            _all = New OrganizationList
            For Each row As ClientDbOrganization._TableRow In Tbl.OrganizationDataSet._Table
                _all.Add(New Organization(row.OrganizationId))
            Next
        End If
    End Sub

    Public Shared ReadOnly Property All() As OrganizationList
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
            Return m_lOrganizationId
        End Get
        Set(ByVal Value As Integer)
            m_lOrganizationId = Value
        End Set
    End Property

    Public Property Code() As String
        Get
            Return m_sOrganizationCode
        End Get
        Set(ByVal Value As String)
            m_sOrganizationCode = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return m_sOrganization
        End Get
        Set(ByVal Value As String)
            m_sOrganization = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return m_sPassword
        End Get
        Set(ByVal Value As String)
            m_sPassword = Value
        End Set
    End Property

#End Region

#Region " Methods "

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The id must be set before Load, because Load reads CurrentRow, which finds the row by this
    ''' id; with no matching row the base Reset blanks the fields instead.
    ''' </summary>
    Private Sub New(ByVal orgId As Integer)
        m_lOrganizationId = orgId
        Load()
    End Sub

    Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
        Get
            Return GetRowById(m_lOrganizationId)
        End Get
    End Property

    ''' <summary>
    ''' The id is not written here; it is the key CurrentRow uses to find the row.
    ''' </summary>
    Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
        With DirectCast(row, ClientDbOrganization._TableRow)
            .Organization = m_sOrganization
            .OrganizationCode = m_sOrganizationCode
            .Password = m_sPassword
        End With
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
        With DirectCast(row, ClientDbOrganization._TableRow)
            m_sOrganization = .Organization
            m_sOrganizationCode = .OrganizationCode

            ' Only Password is checked for null, and a null password becomes an empty string.
            If .IsPasswordNull Then
                m_sPassword = ""
            Else
                m_sPassword = .Password
            End If
        End With
    End Sub

    Protected Overrides Sub SetPropertiesToNull()
        m_sOrganization = ""
        m_sOrganizationCode = ""
        m_sPassword = ""
    End Sub

    ''' <summary>
    ''' Returns Nothing when no row has this id, which makes the base HasRow false so Save inserts
    ''' instead of updating.
    ''' </summary>
    Private Function GetRowById(ByVal orgId As Integer) As ClientDbOrganization._TableRow
        Return Tbl.OrganizationDataSet._Table.FindByOrganizationId(orgId)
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
'''  List of organizations
''' </summary>
Public Class OrganizationList : Inherits StudyBuddyPairList

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Works both ways: an Integer such as 5 yields the Organization whose id is 5, and any other
    ''' object is cast to Organization and yields its Id.
    ''' </summary>
    Public Overrides Function GetPartner(ByVal obj As Object) As Object
        If obj.GetType Is GetType(Integer) Then
            Return Organization.GetById(CType(obj, Integer))
        End If
        Dim org As Organization = CType(obj, Organization)
        Return org.Id
    End Function

End Class

#End Region
