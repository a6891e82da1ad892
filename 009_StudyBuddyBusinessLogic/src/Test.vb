Imports StudyBuddy.Common
Imports StudyBuddy.DataAccess

''' <summary>
''' Represents a study test or quiz
''' </summary>
Public Class Test
    Inherits StudyBuddyObject

#Region " Declarations "

    ''' <summary>
    ''' Shared cache of every test. It is filled once on first use of All and then kept in step
    ''' by Insert and Delete.
    ''' </summary>
    Private Shared _all As TestList
    Private _testKey As TestKey
    Private _tbl As ClientTableTest
    Private _ver As Version
    ''' <summary>
    ''' Shared default version. Each instance builds its own Version from it, because the
    ''' setters assign _ver.Val in place. Sharing this object would let one test's version
    ''' change the default for all tests.
    ''' </summary>
    Private Shared _defVer As Version = New Version("1.0.0.0")
    Private _token As String = ""

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Builds and sorts the list only on the first call. Later calls return the same list. Sort
    ''' orders by each object's ToString text (see CompareTo).
    ''' </summary>
    Private Shared Sub LoadAll()
        If _all Is Nothing Then
            _all = New TestList
            _all.Sort()
        End If
    End Sub

    Public Shared ReadOnly Property All() As TestList
        Get
            LoadAll()
            Return _all
        End Get
    End Property

    ''' <summary>
    ''' Reading All here loads the whole test list on first construction. New tests then use the
    ''' list's table, so saves go to the same table the cache reads.
    ''' </summary>
    Public Sub New()
        _ver = New Version(_defVer)
        _testKey = New TestKey
        _tbl = All.TestTable
    End Sub

    ''' <summary>
    ''' Takes the table as an argument and reads no shared state. This lets the list create
    ''' tests from rows while the shared list is still being built.
    ''' </summary>
    Public Sub New(ByVal tbl As ClientTableTest)
        _ver = New Version(_defVer)
        _testKey = New TestKey
        _tbl = tbl
        SetPropertiesToDefault()
    End Sub

    ''' <summary>
    ''' Creates a separate table when none was supplied. Such a test does not share the list's
    ''' table.
    ''' </summary>
    Public ReadOnly Property Tbl() As ClientTableTest
        Get
            If _tbl Is Nothing Then
                _tbl = New ClientTableTest
            End If
            Return _tbl
        End Get
    End Property

#End Region

#Region " Properties "

    Public Property Key As TestKey
        Get
            Return _testKey
        End Get
        Set(value As TestKey)
            _testKey = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the Guid inside Key. CurrentRow finds the row by this Guid, so changing
    ''' it points the object at a different row.
    ''' </summary>
    Public Property TestId() As System.Guid
        Get
            Return Key.Guid
        End Get
        Set(ByVal value As System.Guid)
            Key.Guid = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new key on every call from the current Guid and version. This matches the
    ''' (TestId, TestVer) pair that TestVerList uses for lookups.
    ''' </summary>
    Public ReadOnly Property TestVerKey() As TestVerKey
        Get
            Return New TestVerKey(Key.Guid, CurrentTestVersion)
        End Get
    End Property

    ''' <summary>
    ''' Setting the version saves at once, whatever AutoSave is. Save inserts a row when none
    ''' exists yet.
    ''' </summary>
    Public Property CurrentTestVersion() As Version
        Get
            Return _ver
        End Get
        Set(ByVal value As Version)
            ' Keeps the same _ver object and replaces only its Val.
            _ver.Val = value.Val
            Save()
        End Set
    End Property

    ''' <summary>
    ''' Excluded from XML serialization but still written to and read from the table row.
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()> Public Property Token() As String
        Get
            Return _token
        End Get
        Set(ByVal Value As String)
            _token = Value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' An empty key yields no row, so HasRow is False and Save inserts instead of updating.
    ''' </summary>
    Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
        Get
            If _testKey.IsEmpty Then
                Return Nothing
            Else
                Return Tbl.TestDataSet._Table.FindByTestId(_testKey.Guid)
            End If
        End Get
    End Property

    Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
        With DirectCast(row, ClientDbTest._TableRow)
            ' An empty key leaves TestId null in a new row, so BeforeInsert can assign a new
            ' Guid.
            If Not _testKey.IsEmpty Then .TestId = _testKey.Guid
            .CurrentTestVer = CurrentTestVersion.Val
            .Token = _token
        End With
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
        With DirectCast(row, ClientDbTest._TableRow)
            _testKey.Guid = .TestId
            ' A stored row must always have a key. Loading one without a key is treated as an
            ' error rather than creating a keyless test.
            If _testKey.IsEmpty Then
                Throw New System.InvalidOperationException("Retrieved an row with an empty key from a dataset.")
            End If
            _ver.Val = .CurrentTestVer
            ' A null token becomes "", so Token is never Nothing after a load.
            If .IsTokenNull Then _token = "" Else _token = .Token
        End With
    End Sub

    ''' <summary>
    ''' Resets only the version and token. _testKey is left unchanged.
    ''' </summary>
    Protected Overrides Sub SetPropertiesToNull()
        _ver.Val = _defVer.Val
        _token = ""
    End Sub

    Protected Overrides Sub SetPropertiesToDefault()
        _ver.Val = _defVer.Val
        _token = ""
    End Sub

    ''' <summary>
    ''' Runs after GetDataRowFromProperties, so it only fills columns that are still null.
    ''' </summary>
    Protected Overrides Sub BeforeInsert(ByVal row As System.Data.DataRow)
        If row("TestId") Is DBNull.Value Then
            ' Setting TestId also updates Key, so the object and the row end up with the same
            ' new Guid.
            TestId = System.Guid.NewGuid()
            row("TestId") = TestId
        End If
        If row("CurrentTestVer") Is DBNull.Value Then
            _ver.Val = _defVer.Val
            row("CurrentTestVer") = _ver.Val
        End If
    End Sub

    Protected Overrides ReadOnly Property Table() As Table
        Get
            Return Tbl
        End Get
    End Property

    ''' <summary>
    ''' The base Delete calls Reset, which leaves _testKey alone. The key and hash code are
    ''' therefore unchanged when the test is removed from All.
    ''' </summary>
    Public Overrides Sub Delete()
        MyBase.Delete()
        All.RemoveObject(Me)
    End Sub

    ''' <summary>
    ''' The base Insert assigns the key and reloads from the row first, so the cached entry has
    ''' its final key.
    ''' </summary>
    Public Overrides Sub Insert()
        MyBase.Insert()
        All.AddObject(Me)
    End Sub

    ''' <summary>
    ''' Depends on the key only. Tests with the same Guid produce the same hash code.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return _testKey.GetHashCode
    End Function

#End Region

End Class


#Region " Collections "

''' <summary>
'''  List of QuizVers
''' </summary>
Public Class TestVerList
    Inherits StudyBuddyDbList

    ''' <summary>
    ''' Reads every test-version row into the list as soon as it is constructed, using its own
    ''' table.
    ''' </summary>
    Friend Sub New()
        MyBase.New(New ClientTableTestVer)
        Load()
    End Sub

    Friend ReadOnly Property TestVerTable() As ClientTableTestVer
        Get
            Return DirectCast(Table, ClientTableTestVer)
        End Get
    End Property

    ''' <summary>
    ''' Finds rows by the composite (Guid, version value) key. The object's Key must be a
    ''' StudyBuddyKey, or the cast throws.
    ''' </summary>
    Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As System.Data.DataRow
        Dim ver As TestVer = DirectCast(obj, TestVer)
        Return TestVerTable.TestVerDataSet._Table.FindByTestIdTestVer(DirectCast(ver.Key, StudyBuddyKey).Guid, DirectCast(ver.Key, StudyBuddyKey).Ver.Val)
    End Function

    Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As System.Data.DataRow)
        Dim ver As TestVer = DirectCast(obj, TestVer)
        ver.GetDataRowFromProperties(row)
    End Sub

    ''' <summary>
    ''' Creates a new TestVer for every row, bound to this list's table.
    ''' </summary>
    Protected Overrides Function GetObjectFromDataRow(ByVal row As System.Data.DataRow) As Object
        With DirectCast(row, ClientDbTestVer._TableRow)
            Dim ver As TestVer = New TestVer(TestVerTable)
            ver.SetPropertiesFromDataRow(row)
            Return ver
        End With
    End Function

    Public Overrides Sub Dump()
        For Each ver As TestVer In Me
            ' Does nothing now, but may be usefule for debugging other versions of the code
        Next
    End Sub

End Class

''' <summary>
'''  List of Quizzes
''' </summary>
Public Class TestList
    Inherits StudyBuddyDbList

    ''' <summary>
    ''' Loads every test row at construction. Test.All creates this once.
    ''' </summary>
    Friend Sub New()
        MyBase.New(New ClientTableTest)
        Load()
    End Sub

    Friend ReadOnly Property TestTable() As ClientTableTest
        Get
            Return DirectCast(Table, ClientTableTest)
        End Get
    End Property

    ''' <summary>
    ''' Finds tests by Guid alone. The version is not part of the test key.
    ''' </summary>
    Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As System.Data.DataRow
        Dim test As Test = DirectCast(obj, Test)
        Return TestTable.TestDataSet._Table.FindByTestId(test.Key.Guid)
    End Function

    Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As System.Data.DataRow)
        Dim test As Test = DirectCast(obj, Test)
        test.GetDataRowFromProperties(row)
    End Sub

    Protected Overrides Function GetObjectFromDataRow(ByVal row As System.Data.DataRow) As Object
        With DirectCast(row, ClientDbTest._TableRow)
            Dim test As Test = New Test(TestTable)
            test.SetPropertiesFromDataRow(row)
            Return test
        End With
    End Function

End Class

#End Region

#Region " Interfaces "


''' <summary>
'''  Represents common methods needed for processing by StudyBuddy Applications
''' </summary>
Public MustInherit Class StudyBuddyObject
    Implements IComparable

#Region " Declarations "

    ''' <summary>
    ''' Only DoAutoSave reads this flag. Save, Insert and Delete run whatever its value.
    ''' </summary>
    Private _autoSave As Boolean = True

#End Region

#Region " Interface Methods "

    ''' <summary>
    '''  Populates the data row from the object properties
    ''' </summary>
    Friend MustOverride Sub GetDataRowFromProperties(ByVal dr As System.Data.DataRow)

    ''' <summary>
    '''  Populates the object properties from the data row
    ''' </summary>
    Friend MustOverride Sub SetPropertiesFromDataRow(ByVal dr As System.Data.DataRow)

    ''' <summary>
    '''  Sets the properties of the current object to null
    ''' </summary>
    Protected MustOverride Sub SetPropertiesToNull()

    ''' <summary>
    '''  Returns the table in which the data is stored
    ''' </summary>
    Protected MustOverride ReadOnly Property Table() As Table

    ''' <summary>
    '''  Returns the data row for the current object
    ''' </summary>
    Protected MustOverride ReadOnly Property CurrentRow() As System.Data.DataRow

#End Region

#Region " Properties "

    ''' <summary>
    '''  Returns whether or not a data row is already stored for this object
    ''' </summary>
    Public ReadOnly Property HasRow()
        Get
            ' True when CurrentRow finds a row. Save uses this to choose between update and
            ' insert.
            Return Not (CurrentRow Is Nothing)
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    '''  Clears the current info
    ''' </summary>
    Public Overridable Sub Reset()
        ' Either the table or its key may be Nothing, so both are checked before clearing.
        If Not Table Is Nothing AndAlso Not Table.Key Is Nothing Then
            Table.Key.Clear()
        End If
        SetPropertiesToNull()
    End Sub

    ''' <summary>
    '''  Saves the object back to the database
    ''' </summary>
    Public Overridable Sub Save()
        ' An object with an existing row is updated in place. Otherwise a new row is inserted.
        If HasRow Then
            Dim row As DataRow = CurrentRow
            GetDataRowFromProperties(row)
            Table.Update()
        Else
            Insert()
        End If
    End Sub

    ''' <summary>
    '''  Deletes the object from the database
    ''' </summary>
    Public Overridable Sub Delete()
        ' With no stored row nothing is deleted, but the properties are still reset.
        If HasRow Then
            Dim row As DataRow = CurrentRow
            row.Delete()
            Table.Update()
        End If
        Reset()
    End Sub

    ''' <summary>
    '''  Populates the object by filling properties with matching values from the dataset.
    ''' </summary>
    Public Overridable Sub Load()
        ' A missing row clears the properties instead of throwing.
        If HasRow Then
            SetPropertiesFromDataRow(CurrentRow)
        Else
            Reset()
        End If
    End Sub

    ''' <summary>
    '''  Inserts the object into the table
    ''' </summary>
    Public Overridable Sub Insert()
        ' Order matters. Properties are copied first, then BeforeInsert fills any keys still
        ' null, then the row is added and saved. Finally the object is reloaded so it carries
        ' the values the row ended up with.
        Dim row As DataRow = NewRow
        GetDataRowFromProperties(row)
        BeforeInsert(row)
        Table.DataSet.Tables(0).Rows.Add(row)
        Table.Update()
        SetPropertiesFromDataRow(row)
    End Sub

    ''' <summary>
    '''  Sets the properties to the default state (not necessarily null)
    ''' </summary>
    Protected Overridable Sub SetPropertiesToDefault()
        SetPropertiesToNull()
    End Sub

    ''' <summary>
    '''  Creates a new row in the table object
    ''' </summary>
    Protected Overridable ReadOnly Property NewRow() As DataRow
        Get
            ' New rows always use the schema of the first table in the data set.
            Return Table.DataSet.Tables(0).NewRow
        End Get
    End Property

    ''' <summary>
    '''  Sets the key before adding the row to the dataset
    ''' </summary>
    Protected Overridable Sub BeforeInsert(ByVal dr As System.Data.DataRow)
    End Sub

    ''' <summary>
    '''  Indicates whether the object will automatically be saved to the database after a property has been updated
    ''' </summary>
    <Xml.Serialization.XmlIgnoreAttribute()> Public Overridable Property AutoSave() As Boolean
        Get
            Return _autoSave
        End Get
        Set(ByVal Value As Boolean)
            _autoSave = Value
        End Set
    End Property

    ''' <summary>
    '''  Automatically saves the object to the database if the AutoSave property is set to true.
    '''  This can be called by the implementing object when a property value is updated.
    ''' </summary>
    Protected Overridable Sub DoAutoSave()
        If AutoSave Then
            Save()
        End If
    End Sub

    ''' <summary>
    '''  Gets the value for the column specified, returning the default if null
    ''' </summary>
    Protected Function GetCol(ByVal row As DataRow, ByVal name As String, ByVal def As Object) As Object
        ' Null columns give the default. For example, GetCol(row, "Token", "") returns "" for
        ' a DBNull value.
        Dim ret As Object = def
        Dim val As Object = row(name)
        If val IsNot DBNull.Value Then
            ret = val
        End If
        Return ret
    End Function

    ''' <summary>
    '''  Compares this object to another and returns -1 if before, 0 if equal and 1 if greater
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        ' Orders by ToString text using String.CompareTo. A Nothing argument throws
        ' NullReferenceException.
        Return Me.ToString.CompareTo(obj.ToString)
    End Function

#End Region

#Region " Properties "

    ''' <summary>
    '''  Returns the application name
    ''' </summary>
    Public Shared ReadOnly Property AppName() As String
        Get
            Return StudyBuddyResources.Resources.AppName
        End Get
    End Property

#End Region

End Class


#End Region
