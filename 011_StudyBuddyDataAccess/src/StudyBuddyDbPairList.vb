' Unlike a tree the position is meaningful in a table.

' A list is 0,1,2...

' A tree uses nodes.

' If you add more than one child the order is correct but
' the position is not.  On load the tree is traversed,
' Pre-order, inorder, or post-order.  Any order other than
' Pre order loses the order of the children.


Public MustInherit Class StudyBuddyDbPairList
    Inherits StudyBuddyPairList


    ''' <summary>
    ''' The object side of the pair, backed by a StudyBuddyDbList over the given table, so list
    ''' changes become row changes.
    ''' </summary>
    Public Class BaseDbList : Inherits StudyBuddyPairList.BaseList
        Public Sub New(ByVal _p As StudyBuddyDbPairList, ByVal tbl As Table)
            MyBase.New(_p)
            _dbList = New StudyBuddyDbList(tbl)
            ' Base list operations go through the database list, so they also touch the rows.
            List = DbList

        End Sub

        Private WithEvents _dbList As StudyBuddyDbList
        Public Property DbList() As StudyBuddyDbList

            Get
                Return _dbList

            End Get

            Set(ByVal Value As StudyBuddyDbList)
                _dbList = Value

            End Set

        End Property

    End Class

    Protected ReadOnly Property Table() As Table

        Get
            ' _dbList is set in the constructor; this is Nothing before then.
            Return _dbList.Table
        End Get

    End Property

    Private _dbObjs As BaseDbList

    Public ReadOnly Property DbObjects() As BaseDbList

        Get
            Return _dbObjs

        End Get

    End Property


    ''' <summary>
    ''' Assigning the WithEvents _dbList below is what hooks the Handles methods; until then
    ''' conversions return Nothing.
    ''' </summary>
    Public Sub New(ByVal tbl As Table)
        ' Make a back reference to this object.
        _dbObjs = New BaseDbList(Me, tbl)
        ' Must do this first:
        ' Get the Lower layer done right!
        _objs = _dbObjs

        ' Make the _objs and the _dbObjs share the same list.
        _dbList = _dbObjs.DbList
        ' Links the id list and the object list to each other.
        _ids.Other = _objs
        _objs.Other = _ids

    End Sub

    Protected WithEvents _dbList As StudyBuddyDbList

    ' The subclass is responsible for fetching proper Ids.

    ' This routine is for translating objects and DataRows.

    ' Straddling.
    ' 1) Get DataRow(obj)
    ' 2) Get obj(row)

    Public Sub OnGetObjectFromDataRow(ByVal row As DataRow, ByRef obj As Object) Handles _dbList.OnGetObjectFromDataRow
        obj = GetObjectFromDataRow(row)

    End Sub

    Public Sub OnFindDataRowByObject(ByVal obj As Object, ByRef row As DataRow) Handles _dbList.OnFindDataRowByObject
        row = FindDataRowByObject(obj)

    End Sub

    ''' <summary>
    ''' Each subclass copies an object's properties into the given row; this runs before a new
    ''' row is added and in Update(obj).
    ''' </summary>
    Protected MustOverride Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As DataRow) Handles _dbList.OnGetDataRowFromProperties

    ''' <summary>
    ''' Returning Nothing makes Load throw.
    ''' </summary>
    Protected MustOverride Function GetObjectFromDataRow(ByVal row As DataRow) As Object

    ''' <summary>
    ''' Returning Nothing makes Remove and Item set throw InvalidOperationException.
    ''' </summary>
    Protected MustOverride Function FindDataRowByObject(ByVal obj As Object) As DataRow

    Public Overridable Sub Load()
        Dim obj As Object
        Dim id As Object

        ' Rebuilds the object list; _ids is appended to here, not cleared, one id per loaded
        ' object in row order.
        _dbList.Load()
        For Each obj In _dbList
            id = GetPartner(obj)
            _ids.Add(id)
        Next

    End Sub

    ''' <summary>
    ''' Both views share the inner list's single setting.
    ''' </summary>
    Public Overridable Property AutoSave() As Boolean

        Get
            Return DbObjects.DbList.AutoSave

        End Get

        Set(ByVal Value As Boolean)
            DbObjects.DbList.AutoSave = Value

        End Set

    End Property


    Public Overridable Sub DoAutoSave()
        DbObjects.DbList.DoAutoSave()

    End Sub

    ''' <summary>
    ''' Writes all pending DataSet changes, whatever AutoSave is set to.
    ''' </summary>
    Public Overridable Sub Save()
        DbObjects.DbList.Update()

    End Sub

End Class
