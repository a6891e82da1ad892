' Wraps the module table and the module-version table as business objects and lists, and describes
' problems found when verifying module versions. AModule holds a Guid key and a version. Its
' objects are cached in one shared ModuleList, which Insert and Delete keep in step. That list
' builds each AModule through the constructor that takes a table, so loading the list never calls
' back into All. ModuleVerList reuses ModuleVer objects by their Guid-and-version key, filled
' either from its own table or, for one category, from ModuleVer.Current. ModuleVerifyFailure
' turns a failure type and its ModuleVer into reason and suggested-fix text.
Imports StudyBuddy.Common.LOG4NET
Imports StudyBuddy.Common
Imports StudyBuddy.DataAccess


Public Class AModule

    Inherits StudyBuddyObject

    Private Shared _all As ModuleList


    ''' <summary>
    ''' Builds and sorts the shared list on first access. Later calls reuse it.
    ''' </summary>
    Private Shared Sub LoadAll()
        If _all Is Nothing Then
            _all = New ModuleList()
            _all.Sort()
        End If

    End Sub

    Public Shared ReadOnly Property All() As ModuleList
        Get
            LoadAll()
            Return _all
        End Get
    End Property


    Public Sub New()
        Me._modKey = New ModuleKey()
        ' Shares the cached list's table, so a module created here lives in the same dataset that
        ' All reads. Reading All here loads that list first if needed.
        _tbl = All.ModuleTable
        ' Gives _ver a value now. SetPropertiesFromDataRow writes into _ver.Val and relies on _ver
        ' already being set.
        SetPropertiesToDefault()
    End Sub

    ''' <summary>
    ''' Used by ModuleList while loading, so building All does not re-enter All through the
    ''' parameterless constructor.
    ''' </summary>
    Public Sub New(ByVal tbl As ClientTableModule)
        Me._modKey = New ModuleKey()
        _tbl = tbl
        SetPropertiesToDefault()
    End Sub

    Private _tbl As ClientTableModule
    Public ReadOnly Property Tbl() As ClientTableModule
        Get
            ' Reached only when the constructor was given Nothing. In that case the module uses
            ' its own new table.
            If _tbl Is Nothing Then _tbl = New ClientTableModule()
            Return _tbl
        End Get

    End Property

    Private _modKey As DataAccess.ModuleKey = New ModuleKey()
    Public Property Key() As ModuleKey
        Get
            Return Me._modKey
        End Get
        Set(ByVal Value As ModuleKey)
            Me._modKey = Value
        End Set
    End Property

    Public Property ModuleId() As Guid
        Get
            Return Key.Guid
        End Get
        Set(ByVal Value As Guid)
            Key.Guid = Value
        End Set
    End Property

    Public ReadOnly Property ModuleVerKey() As ModuleVerKey
        Get
            ' Built fresh on every read from the current Guid and version. For example, a module
            ' whose version was never set yields its Guid paired with 1.0.0.0.
            Return New ModuleVerKey(Key.Guid, CurrentModuleVersion)
        End Get
    End Property

    Private _ver As Version
    Private _defVer As New Version("1.0.0.0")
    Public Property CurrentModuleVersion() As Version
        Get
            If _ver Is Nothing Then
                _ver = New Version(_defVer.Clone())
            End If
            Return _ver
        End Get
        Set(ByVal Value As Version)
            _ver = New Version(Value.Clone())
            ' Assigning a version also saves the module straight away.
            Save()
        End Set
    End Property


    Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
        Get
            If _modKey.IsEmpty Then
                Return Nothing
            End If
            Return Tbl.ModuleDataSet._Table.FindByModuleId(Me._modKey.Guid)
        End Get
    End Property

    Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
        Dim r As ClientDbModule._TableRow = CType(row, ClientDbModule._TableRow)

        ' An empty key leaves the row's ModuleId untouched. For a new row, BeforeInsert then still
        ' sees DBNull and assigns a fresh Guid.
        If Not _modKey.IsEmpty Then
            r.ModuleId = Me._modKey.Guid
        End If
        r.CurrentModuleVer = Me.CurrentModuleVersion.Val
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
        Dim r As ClientDbModule._TableRow = CType(row, ClientDbModule._TableRow)

        Dim oldKeyEmpty As Boolean = Me._modKey.IsEmpty
        Me._modKey.Guid = r.ModuleId
        ' A row with an empty ModuleId is rejected with InvalidOperationException. The key has
        ' already been overwritten by the time this happens.
        If (Me._modKey.IsEmpty) Then
            Throw New InvalidOperationException("Retrieved an row with an empty key from a dataset.")
        ElseIf oldKeyEmpty Then
        End If

        ' Writes into the existing version object, which the constructors set through
        ' SetPropertiesToDefault.
        Me._ver.Val = r.CurrentModuleVer
    End Sub

    Protected Overrides Sub SetPropertiesToNull()
        Me._ver = _defVer.Clone
    End Sub

    Protected Overrides Sub SetPropertiesToDefault()
        Me._ver = _defVer.Clone
    End Sub

    Protected Overrides Sub BeforeInsert(ByVal row As DataRow)
        ' A missing ModuleId is filled before insertion with a new Guid, which becomes both the
        ' module's key and the row's value.
        If row.Item("ModuleId") Is DBNull.Value Then
            Me.ModuleId = Guid.NewGuid
            row.Item("ModuleId") = Me.ModuleId
        End If
        If row.Item("CurrentModuleVer") Is DBNull.Value Then
            ' Goes through the property setter, so this also calls Save before the row column is
            ' written.
            Me.CurrentModuleVersion = _defVer.Clone
            row.Item("CurrentModuleVer") = Me.CurrentModuleVersion.Val
        End If
    End Sub

    Protected Overrides ReadOnly Property Table() As StudyBuddy.DataAccess.Table
        Get
            Return Tbl
        End Get
    End Property

    Public Overrides Sub Delete()
        ' Removes the module from the shared All list only after the base delete.
        MyBase.Delete()
        All.RemoveObject(Me)
    End Sub

    Public Overrides Sub Insert()
        ' Adds the module to the shared All list only after the base insert.
        MyBase.Insert()
        All.AddObject(Me)
    End Sub

    Public Overrides Function GetHashCode() As Integer
        ' The hash follows the key, so it changes whenever ModuleId is reassigned, for example by
        ' BeforeInsert.
        Return Key.GetHashCode
    End Function

End Class

Public Class ModuleVerList
    Inherits StudyBuddyDbList

    Public Sub New()
        MyBase.New(New ClientTableModuleVer())
        Load()
    End Sub

    Public Sub New(ByVal catId As Integer)
        MyBase.New(New ClientTableModuleVer())
        ' Builds the list without loading the table. Each ModuleVer in ModuleVer.Current whose
        ' CategoryIds contains catId is copied into a new row and added to the object list.
        For Each modVer As ModuleVer In ModuleVer.Current
            If modVer.CategoryIds.Contains(catId) Then
                Dim dr As DataRow = Table.DataSet.Tables(0).NewRow
                modVer.GetDataRowFromProperties(dr)
                Table.DataSet.Tables(0).Rows.Add(dr)
                _objList.Add(modVer)
                ' Accepting changes marks the copied rows as unchanged rather than added, so they
                ' are not treated as new rows to insert.
                Table.DataSet.AcceptChanges()
            End If
        Next
    End Sub

    Friend ReadOnly Property ModuleTable() As ClientTableModuleVer
        Get
            Return CType(Table, ClientTableModuleVer)
        End Get
    End Property


    Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As DataRow
        Dim modVer As ModuleVer = obj
        ' The row is found by the composite key of the module Guid and the version value.
        Return ModuleTable.ModuleVerDataSet._Table.FindByModuleIdModuleVer(CType(modVer.Key, StudyBuddyKey).Guid, CType(modVer.Key, StudyBuddyKey).Ver.Val)
    End Function

    Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As System.Data.DataRow)
        Dim modVer As ModuleVer = obj
        modVer.GetDataRowFromProperties(row)
    End Sub

    Protected Overrides Function GetObjectFromDataRow(ByVal row As System.Data.DataRow) As Object
        Dim r As ClientDbModuleVer._TableRow = CType(row, ClientDbModuleVer._TableRow)

        Dim key As New ModuleVerKey(r.ModuleId, New Version(r.ModuleVer))
        ' Reuses the object already in the list for this Guid and version, or creates a new
        ' ModuleVer on this table. The row's values are then copied into it.
        Dim modVer As ModuleVer = GetByKey(key)
        modVer.SetPropertiesFromDataRow(row)

        Return modVer
    End Function

    Public Overloads Function GetByKey(ByVal key As StudyBuddy.DataAccess.ModuleVerKey) As StudyBuddy.BusinessLogic.ModuleVer
        Dim modVer As ModuleVer = FindByKey(key)
        If modVer Is Nothing Then
            modVer = New ModuleVer(key, ModuleTable)
        End If
        Return modVer
    End Function

    Public Overloads Function FindByKey(ByVal key As StudyBuddy.DataAccess.ModuleVerKey) As StudyBuddy.BusinessLogic.ModuleVer
        ' A Nothing key throws ArgumentNullException and an empty key throws ArgumentException,
        ' both before the base Find is tried.
        If key Is Nothing Then
            Throw New ArgumentNullException("key", "Can't be null")
        ElseIf CType(key, StudyBuddyKey).IsEmpty Then
            Throw New ArgumentException("Can't be empty", "key")
        End If
        Return CType(Find(key), ModuleVer)
    End Function

    Public Function Verify(ByVal failures As VerifyFailureList) As Boolean
        ' Failures are gathered in a local list and then appended to the caller's list. The result
        ' is True when at least one failure was found, not when verification passed.
        Dim mvf As New VerifyFailureList
        For Each modVer As ModuleVer In Me
            modVer.Verify(mvf)
        Next
        failures.AddRange(mvf)
        Return mvf.Count > 0
    End Function

End Class

Public Class ModuleList
    Inherits StudyBuddyDbList

    Public Sub New()
        MyBase.New(New ClientTableModule())
        Load()
    End Sub

    Friend ReadOnly Property ModuleTable() As ClientTableModule
        Get
            Return CType(Table, ClientTableModule)
        End Get
    End Property


    Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As DataRow
        Dim m As AModule = obj
        Return ModuleTable.ModuleDataSet._Table.FindByModuleId(m.ModuleId)
    End Function

    Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As System.Data.DataRow)
        Dim m As AModule = obj
        m.GetDataRowFromProperties(row)
    End Sub

    Protected Overrides Function GetObjectFromDataRow(ByVal row As System.Data.DataRow) As Object
        Dim r As ClientDbModule._TableRow = CType(row, ClientDbModule._TableRow)

        Dim m As AModule
        ' Every row yields a new AModule that shares this list's table. No existing object is
        ' reused.
        m = New AModule(ModuleTable)
        m.SetPropertiesFromDataRow(row)

        Return m
    End Function

End Class


Public Class ModuleVerifyFailure
    Inherits VerifyFailure

    Public Enum ModuleVerifyFailureType
        NoQuestions
        NoDefaultPicture
        DefaultPictureDoesNotExist
    End Enum

    Private _mdl As ModuleVer
    Private _failType As ModuleVerifyFailureType

    Public Overrides ReadOnly Property Reason() As String
        Get
            Return FormatReason()
        End Get
    End Property

    Public Overrides ReadOnly Property SuggestedFix() As String
        Get
            Return FormatSuggestedFix()
        End Get
    End Property


    Protected Function FormatReason() As String
        ' For example, a NoQuestions failure for a ModuleVer named Algebra gives ModuleName
        ' followed by " 'Algebra' does not have any questions." A failure type that matches no
        ' Case returns Nothing.
        Select Case _failType
            Case ModuleVerifyFailureType.NoQuestions
                Return String.Format(ModuleName & " '{0}' does not have any questions.", _mdl.Name)
            Case ModuleVerifyFailureType.NoDefaultPicture
                Return String.Format(ModuleName & " '{0}' does not have a default picture.", _mdl.Name)
            Case ModuleVerifyFailureType.DefaultPictureDoesNotExist
                Return String.Format("Picture '{0}' of " & ModuleName & " '{1}' does not exist.", _mdl.Picture, _mdl.Name)
        End Select
    End Function

    Protected Function FormatSuggestedFix() As String
        ' Covers the same three failure types as FormatReason. Only the first two texts include
        ' ModuleName.
        Select Case _failType
            Case ModuleVerifyFailureType.NoQuestions
                Return "Add some questions to the " & ModuleName & ".  A " & ModuleName & " must contain at least one question."
            Case ModuleVerifyFailureType.NoDefaultPicture
                Return "Set the default picture for the " & ModuleName & ".  All " & ModuleName & "s must contain a default picture."
            Case ModuleVerifyFailureType.DefaultPictureDoesNotExist
                Return "Verify the default picture exists.  If it does not exist, create it or set the default picture to an existing file."
        End Select
    End Function

    ''' <summary>
    ''' A failure stores only the module version and its type. The text is rebuilt on each read of
    ''' Reason and SuggestedFix.
    ''' </summary>
    Public Sub New(ByVal m As ModuleVer, ByVal failType As ModuleVerifyFailureType)
        _mdl = m
        _failType = failType
    End Sub

    Public Sub New(ByVal m As ModuleVer, ByVal failType As ModuleVerifyFailureType, ByVal tbl As StudyBuddy.DataAccess.Table)
        Me.New(m, failType)
    End Sub

End Class
