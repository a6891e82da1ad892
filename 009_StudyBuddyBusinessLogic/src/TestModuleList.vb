' Keeps the parts of one test version in step with their client tables: its module versions, and
' its levels, languages and categories. Each list class binds a table to the test key, loads rows
' when that key is non-empty, and supplies the base list's hooks to find, fill and read a row for
' one item. Module rows are turned back into ModuleVer objects by key, while the three pair lists
' turn integer ids into shared Level, Language and Category objects and back. Rows are stored
' under the test's id and version.
Imports StudyBuddy.DataAccess

Public Class TestModuleList
    Inherits StudyBuddyDbList

    Private _testKey As TestVerKey

    ''' <summary>
    ''' An empty key gives an empty list with nothing read from the table.
    ''' </summary>
    Public Sub New(ByVal testKey As TestVerKey)
        MyBase.New(New ClientTableTestModule(CType(testKey, Key)))
        ' _testKey must be set before the Key check below, because Key is the shadowing property
        ' that returns this field.
        _testKey = testKey
        Table.Key = CType(testKey, Key)
        If Not Key.IsEmpty Then
            Load()
        End If
    End Sub

    Friend ReadOnly Property TestModuleTable() As ClientTableTestModule
        Get
            Return CType(Table, ClientTableTestModule)
        End Get
    End Property

    ''' <summary>
    ''' Hides the base Key so callers get a TestVerKey. The setter keeps the field and the table key
    ''' in step but does not reload the list.
    ''' </summary>
    Public Shadows Property Key() As TestVerKey
        Get
            Return _testKey
        End Get
        Set(ByVal Value As TestVerKey)
            _testKey = Value
            Table.Key = CType(Value, Key)
        End Set
    End Property

    Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As System.Data.DataRow
        Dim [module] As ModuleVer = CType(obj, ModuleVer)
        ' Looks up the row by the four parts of the table key: test id, test version, module id
        ' and module version.
        Return TestModuleTable.TestModuleDataSet._Table.FindByTestIdTestVerModuleIdModuleVer(_testKey.TestId, _testKey.TestVerVal, [module].Key.ModuleId, [module].Key.ModuleVerVal)
    End Function

    Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As System.Data.DataRow)
        Dim [module] As ModuleVer = CType(obj, ModuleVer)
        Dim dr As ClientDbTestModule._TableRow = CType(row, ClientDbTestModule._TableRow)

        dr.TestId = _testKey.TestId
        dr.TestVer = _testKey.TestVerVal
        dr.ModuleId = [module].ModuleId
        dr.ModuleVer = [module].Key.ModuleVerVal
    End Sub

    Protected Overrides Function GetObjectFromDataRow(ByVal row As System.Data.DataRow) As Object

        Dim dr As ClientDbTestModule._TableRow = CType(row, ClientDbTestModule._TableRow)
        ' Rebuilds the module key from the row's stored id and version value.
        Dim mdlKey As New ModuleVerKey(dr.ModuleId, New Version(dr.ModuleVer))
        ' GetByKey reuses an instance already held by this list or by ModuleVer.All, so a row maps
        ' to that object rather than to a duplicate.
        Dim [module] As ModuleVer = GetByKey(mdlKey)

        Return [module]

    End Function

    ''' <summary>
    ''' Searches in three steps: this list, then the shared ModuleVer.All set, then a new ModuleVer
    ''' built from the key. It therefore never returns Nothing, but it throws through FindByKey when
    ''' the key is null or empty.
    ''' </summary>
    Public Function GetByKey(ByVal key As ModuleVerKey) As ModuleVer
        Dim mdl As ModuleVer = FindByKey(key)
        If mdl Is Nothing Then
            mdl = ModuleVer.All.GetByKey(key)
        End If
        If mdl Is Nothing Then
            mdl = New ModuleVer(key)
        End If
        Return mdl
    End Function

    ''' <summary>
    ''' Does a linear scan of the list, comparing keys through Key.Equals. It returns Nothing when
    ''' no module matches.
    ''' </summary>
    Public Function FindByKey(ByVal key As ModuleVerKey) As ModuleVer
        If key Is Nothing Then
            Throw New ArgumentNullException("key", "Can't be null")
        End If
        If key.IsEmpty Then
            Throw New ArgumentException("Can't be empty", "key")
        End If

        For Each mdl As ModuleVer In Me
            If CType(key, Key).Equals(mdl.Key) Then
                Return mdl
            End If
        Next
        Return Nothing
    End Function


    Public Function Verify(ByVal failures As VerifyFailureList) As Boolean

        ' Failures are collected in a private list first, so the count below includes only what
        ' these modules reported, not entries the caller already had.
        Dim myFailures As New VerifyFailureList
        For Each mod1 As ModuleVer In Me
            mod1.Verify(myFailures)
        Next
        failures.AddRange(myFailures)

        ' Returns True when at least one module added a failure.
        Return myFailures.Count > 0

    End Function


End Class

Public Class TestLevelList
    Inherits StudyBuddyDbPairList

    Private _test As TestVer

    ''' <summary>
    ''' The list shares the test's AutoSave setting. It loads only when the test already has a
    ''' non-empty key.
    ''' </summary>
    Public Sub New(ByVal tst As TestVer)
        MyBase.New(New ClientTableTestLevel)
        _test = tst
        AutoSave = tst.AutoSave
        If Not TestKey.IsEmpty Then
            Load()
        End If
    End Sub


    ''' <summary>
    ''' Reads the key from the test each time it is used, so a key the test gets later is picked up
    ''' by the next Load.
    ''' </summary>
    Public ReadOnly Property TestKey() As TestVerKey
        Get
            Return _test.Key
        End Get
    End Property

    Public Overrides Sub Load()
        If TestKey.IsEmpty Then Throw New ArgumentException("Attempt to load a Test list with an empty test key")
        ' The table key must be set before the base load, so that the rows read belong to this
        ' test version.
        Table.Key = CType(TestKey, Key)
        MyBase.Load()
    End Sub


    Protected ReadOnly Property TestLevelTable() As ClientTableTestLevel
        Get
            Return CType(Table, ClientTableTestLevel)
        End Get
    End Property


    Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As System.Data.DataRow
        Dim lvl As Level = CType(obj, Level)
        Return TestLevelTable.TestLevelDataSet._Table.FindByTestIdTestVerLevelId(TestKey.Guid, TestKey.Ver.Val, lvl.Id)
    End Function


    Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As System.Data.DataRow)
        Dim lvl As Level = CType(obj, Level)
        Dim dr As ClientDbTestLevel._TableRow = CType(row, ClientDbTestLevel._TableRow)
        dr.TestId = TestKey.TestId
        dr.TestVer = TestKey.TestVerVal
        dr.LevelId = lvl.Id
    End Sub


    Protected Overrides Function GetObjectFromDataRow(ByVal row As System.Data.DataRow) As Object
        Dim dr As ClientDbTestLevel._TableRow = CType(row, ClientDbTestLevel._TableRow)
        ' Maps the stored level id back to the shared Level object instead of building a new one.
        Dim lvl As Level = Level.GetById(dr.LevelId)
        Return lvl
    End Function


    ''' <summary>
    ''' Converts in both directions. An Integer id becomes its Level, and any other object is cast
    ''' to Level and gives its Id.
    ''' </summary>
    Public Overrides Function GetPartner(ByVal obj As Object) As Object
        If obj.GetType Is GetType(Integer) Then
            Return Level.GetById(CType(obj, Integer))
        Else
            Dim lvl As Level = CType(obj, Level)
            Return lvl.Id
        End If
    End Function


End Class

Public Class TestLanguageList
    Inherits StudyBuddyDbPairList

    Private _test As TestVer

    ''' <summary>
    ''' Built the same way as TestLevelList: AutoSave comes from the test, and rows are loaded only
    ''' for a non-empty test key.
    ''' </summary>
    Public Sub New(ByVal tst As TestVer)
        MyBase.New(New ClientTableTestLang)
        _test = tst
        AutoSave = tst.AutoSave
        If Not TestKey.IsEmpty Then
            Load()
        End If
    End Sub


    Public ReadOnly Property TestKey() As TestVerKey
        Get
            Return _test.Key
        End Get
    End Property

    ''' <summary>
    ''' Refuses an empty key, then points the table at the test before the base list reads rows.
    ''' </summary>
    Public Overrides Sub Load()
        If TestKey.IsEmpty Then Throw New ArgumentException("Attempt to load a Test list with an empty test key")
        Table.Key = CType(TestKey, Key)
        MyBase.Load()
    End Sub


    Protected ReadOnly Property TestLangTable() As ClientTableTestLang
        Get
            Return CType(Table, ClientTableTestLang)
        End Get
    End Property


    Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As System.Data.DataRow
        Dim lang As Language = CType(obj, Language)
        Return TestLangTable.TestLangDataSet._Table.FindByTestIdTestVer(TestKey.Guid, TestKey.Ver.Val)
    End Function


    Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As System.Data.DataRow)
        Dim lang As Language = CType(obj, Language)
        Dim dr As ClientDbTestLanguage._TableRow = CType(row, ClientDbTestLanguage._TableRow)
        dr.TestId = TestKey.TestId
        dr.TestVer = TestKey.TestVerVal
        dr.LanguaugeId = lang.Id
    End Sub


    Protected Overrides Function GetObjectFromDataRow(ByVal row As System.Data.DataRow) As Object
        Dim dr As ClientDbTestLanguage._TableRow = CType(row, ClientDbTestLanguage._TableRow)
        ' Each row's language id is resolved through Language.GetById.
        Dim lang As Language = Language.GetById(dr.LanguaugeId)
        Return lang
    End Function


    ''' <summary>
    ''' An Integer becomes its Language, and a Language becomes its Id.
    ''' </summary>
    Public Overrides Function GetPartner(ByVal obj As Object) As Object
        If obj.GetType Is GetType(Integer) Then
            Return Language.GetById(CType(obj, Integer))
        Else
            Dim lang As Language = CType(obj, Language)
            Return lang.Id
        End If
    End Function


End Class

Public Class TestCategoryList
    Inherits StudyBuddyDbPairList

    Private _test As TestVer

    ''' <summary>
    ''' Loading waits until the test has a key, so a new test starts with no categories.
    ''' </summary>
    Public Sub New(ByVal tst As TestVer)
        MyBase.New(New ClientTableTestCat)
        _test = tst
        AutoSave = tst.AutoSave
        If Not TestKey.IsEmpty Then
            Load()
        End If
    End Sub


    Public ReadOnly Property TestKey() As TestVerKey
        Get
            Return _test.Key
        End Get
    End Property

    ''' <summary>
    ''' Same guard and order as the other lists: refuse an empty key, set the table key, then call
    ''' the base load.
    ''' </summary>
    Public Overrides Sub Load()
        If TestKey.IsEmpty Then Throw New ArgumentException("Attempt to load a Test list with an empty test key")
        Table.Key = CType(TestKey, Key)
        MyBase.Load()
    End Sub


    Protected ReadOnly Property TestCatTable() As ClientTableTestCat
        Get
            Return CType(Table, ClientTableTestCat)
        End Get
    End Property


    Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As System.Data.DataRow
        Dim cat As Category = CType(obj, Category)
        ' The row is identified by test id, test version and category id together.
        Return TestCatTable.TestCatDataSet._Table.FindByTestIdTestVerCategoryId(TestKey.Guid, TestKey.Ver.Val, cat.Id)
    End Function


    Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As System.Data.DataRow)
        Dim cat As Category = CType(obj, Category)
        Dim dr As ClientDbTestCat._TableRow = CType(row, ClientDbTestCat._TableRow)
        dr.TestId = TestKey.TestId
        dr.TestVer = TestKey.TestVerVal
        dr.CategoryId = cat.Id
    End Sub


    Protected Overrides Function GetObjectFromDataRow(ByVal row As System.Data.DataRow) As Object
        Dim dr As ClientDbTestCat._TableRow = CType(row, ClientDbTestCat._TableRow)
        Dim cat As Category = Category.GetById(dr.CategoryId)
        Return cat
    End Function


    ''' <summary>
    ''' Turns a category id into its Category, or a Category into its id, so the pair list can move
    ''' between the two forms.
    ''' </summary>
    Public Overrides Function GetPartner(ByVal obj As Object) As Object
        If obj.GetType Is GetType(Integer) Then
            Return Category.GetById(CType(obj, Integer))
        Else
            Dim cat As Category = CType(obj, Category)
            Return cat.Id
        End If
    End Function


End Class
