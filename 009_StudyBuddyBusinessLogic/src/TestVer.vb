' Manages versions of a test: a shared cached list of every version, a derived list of the
' versions that are current, persistence of one version's fields through a data table row, and zip
' import and export. A version is identified by a key holding the test's Guid and a version value.
' Its parent Test is looked up from that key, and a version counts as current only when it matches
' the parent's CurrentTestVersion. Save writes the row first and then the module list and the five
' id lists. Insert, Delete, Save and the Ver setter keep the shared All and Current lists in step
' with each change.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports StudyBuddy.Common
Imports StudyBuddyResources

<XmlInclude(GetType(Language)), _
XmlInclude(GetType(Category)), _
XmlInclude(GetType(NewRegion)), _
XmlInclude(GetType(Question)), _
XmlInclude(GetType(Level)), _
XmlInclude(GetType(Types))> _
Public Class TestVer
    Inherits StudyBuddyObject


#Region "TestVer.All, Current, LoadAll, LoadCurrent, Import"
    'Companions
    '------------
    Private Shared _all As TestVerList

    ''' <summary>
    ''' Cached subset of All whose IsCurrent is true. It is built once from All, then kept in step
    ''' by Insert, Delete and UpdateCurrent rather than rebuilt.
    ''' </summary>
    Private Shared _current As ArrayList

    Private Shared _defVer As New Version("1.0.0.0")

    ''' <summary>
    ''' Calling this builds the shared list on first use; later calls return the same cached
    ''' instance.
    ''' </summary>
    Public Shared ReadOnly Property All() As TestVerList
        Get
            LoadAll()
            Return _all
        End Get
    End Property
    ''' <summary>
    ''' Built lazily from All on first read. After that it changes only through the incremental add
    ''' and remove calls in this class.
    ''' </summary>
    Public Shared ReadOnly Property Current() As ArrayList
        Get
            If _current Is Nothing Then LoadCurrent()
            Return _current
        End Get
    End Property

    Private Shared Sub LoadAll()
        If _all Is Nothing Then
            _all = New TestVerList()
            ' Sorted once when first built. Later additions through Insert are not re-sorted here.
            _all.Sort()
        End If
    End Sub
    Private Shared Sub LoadCurrent()
        If _current Is Nothing Then
            _current = New ArrayList()
            For Each t As TestVer In All()
                If t.IsCurrent Then _current.Add(t)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the imported version, which is saved, made the parent's current version, and has
    ''' every module archive found beside test.xml attached. Any failure propagates after the stream
    ''' and zip component are released.
    ''' </summary>
    Public Shared Function Import(ByVal zipFileName As String) As TestVer
        Dim dt As DummyTestVer
        Dim fi As FileInfo
        Dim z As nsoftware.IPWorksZip.Zip
        Dim fstr As Stream
        Dim t As TestVer
        Dim mdl As ModuleVer
        Try

            'unzip the file to a temporary directory
            z = New nsoftware.IPWorksZip.Zip

            Dim tempDir As String = Path.Combine(Path.GetTempPath, AppName & " Test Import")
            z.ArchiveFile = zipFileName
            z.ExtractToPath = tempDir
            ' The folder is cleared before extraction so leftover files from an earlier import are
            ' not read as test.xml or picked up as module archives.
            If Directory.Exists(tempDir) Then Directory.Delete(tempDir, True)
            z.ExtractAll()

            'first get the test info
            fi = New FileInfo(Path.Combine(tempDir, "test.xml"))

            fstr = fi.OpenRead()
            With New XmlSerializer(GetType(DummyTestVer))
                ' The reader rejects documents that contain a DTD and resolves no external
                ' references while reading the test description.
                dt = .Deserialize(XmlReader.Create(fstr, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing}))
            End With

            fstr.Close()

            t = All.Find(dt.Key)

            ' An existing version with the same key is deleted first, so the import replaces it
            ' rather than colliding with its row.
            If t IsNot Nothing Then t.Delete()

            t = New TestVer(dt)


            ' Marks the imported version as the parent's current one before saving, so
            ' UpdateCurrent inside Save places it in Current.
            t.Test.CurrentTestVersion = t.Ver
            t.AutoSave = True
            t.Save()


            'now add the modules
            Dim fi2 As FileInfo
            Dim s As String
            ' Only top-level files are scanned, and each one whose extension is exactly ".zip"
            ' (case-sensitive) is imported as a module archive.
            For Each s In Directory.GetFiles(tempDir)
                fi2 = New FileInfo(s)
                If fi2.Extension = ".zip" Then
                    mdl = ModuleVer.ImportZip(fi2.FullName)
                    t.Modules.Add(mdl)
                End If
            Next
        Finally
            If fstr IsNot Nothing Then fstr.Close()
            If z IsNot Nothing Then z.Dispose()

        End Try

        Return t
    End Function

    ''' <summary>
    ''' Yields one entry per version: its TestId, version value and Token, all as strings. When All
    ''' is empty the loop never runs and Nothing is returned instead of an empty list.
    ''' </summary>
    Public Shared ReadOnly Property ExistingTests() As TestColumnList
        Get
            Dim tcl As TestColumnList
            Dim tv As TestVer
            For Each tv In All()
                If tcl Is Nothing Then tcl = New TestColumnList
                tcl.Add(tv.TestId.ToString, tv.Ver.Val.ToString, tv.Token)
            Next

            Return tcl
        End Get
    End Property
#End Region


#Region "Sql Parameters Commands Functions constructors etc"

    ''' <summary>
    ''' Only versions that pass IsValid are exported. Export(True) then verifies them again before
    ''' writing.
    ''' </summary>
    Public Shared Sub ExportAll()

        Dim list As TestVerList = All()

        For Each t As TestVer In list
            If t.IsValid Then t.Export(True)
        Next
    End Sub

    ''' <summary>
    ''' Starts with an empty key and AutoSave off, so setters do not write until Save is called.
    ''' </summary>
    Public Sub New()
        Me._testKey = New DataAccess.TestVerKey
        _tbl = All.TestVerTable
        AutoSave = False

    End Sub

    Public Sub New(ByVal dt As DummyTestVer)
        ' Uses the result of the key's Clone rather than dt.Key itself as this object's key.
        Me._testKey = CType(dt.Key.Clone, DataAccess.TestVerKey)
        _tbl = All.TestVerTable
        ' AutoSave is switched off before the property assignments below, each of which calls
        ' DoAutoSave, so the row and lists are written together by the single Save at the end.
        AutoSave = False

        TestName = dt.TestName
        CreatedBy = dt.CreatedBy
        Email = dt.Email
        Description = dt.Description
        CreationDate = dt.CreationDate
        IsDownloaded = dt.IsDownloaded
        TotalTime = dt.TotalTime
        OrganizationId = dt.OrganizationId
        GeneralPublic = dt.GeneralPublic
        Free = dt.Free
        LastDownloadDate = dt.LastDownloadDate
        CombineAllModules = dt.CombineAllModules
        Price = dt.Price

        Dim id As Integer
        For Each id In dt.LanguageIds
            Me.LanguageIds.Add(id)
        Next

        For Each id In dt.RegionIds
            Me.RegionIds.Add(id)
        Next

        For Each id In dt.CategoryIds
            Me.CategoryIds.Add(id)
        Next


        For Each id In dt.LevelIds
            Me.LevelIds.Add(id)
        Next

        For Each id In dt.TypeIds
            Me.TypeIds.Add(id)
        Next

        'normal save
        Save()
        UpdateCurrent()
    End Sub

    ''' <summary>
    ''' Both a null key and an empty key raise ArgumentNullException. Otherwise the row is loaded
    ''' through the table taken lazily from All.
    ''' </summary>
    Public Sub New(ByVal testkey As DataAccess.TestVerKey)
        If testkey Is Nothing Then Throw New ArgumentNullException("testKey", _
            "key can't be null when creating a " & Resources.TestName)
        If testkey.IsEmpty Then Throw New ArgumentNullException("testKey", _
            "key can't be empty when creating a " & Resources.TestName)

        _testKey = CType(testkey.Clone, DataAccess.TestVerKey)
        Tbl.Key = _testKey
        Load()
    End Sub

    ''' <summary>
    ''' Uses the supplied table instead of the shared one and fills the default field values. The
    ''' key stays empty.
    ''' </summary>
    Public Sub New(ByVal tbl As DataAccess.ClientTableTestVer)
        _testKey = New DataAccess.TestVerKey
        _tbl = tbl
        SetPropertiesToDefault()
    End Sub

    Public Sub New(ByVal sTestName As String)
        Me._testKey = New DataAccess.TestVerKey
        SetPropertiesToDefault()
        m_sTestName = sTestName
        ' Insert comes first: with an empty key no TestId is written to the row, so BeforeInsert
        ' creates the parent Test and fills in the key before the id lists and Save use it.
        Insert()
        LanguageIds.Add(1) 'english
        RegionIds.Add(1) 'north america
        CategoryIds.Add(69) 'default value "(none)"
        LevelIds.Add(1) 'any level
        TypeIds.Add(1)
        Save()
    End Sub
#End Region

#Region "TestVer Properties, Data Collections"

    Private _tbl As DataAccess.ClientTableTestVer

    ''' <summary>
    ''' Falls back to the shared table from All when no table was supplied to a constructor.
    ''' </summary>
    Public ReadOnly Property Tbl() As DataAccess.ClientTableTestVer
        Get
            If _tbl Is Nothing Then _tbl = All.TestVerTable
            Return _tbl
        End Get
    End Property

    ''' <summary>
    ''' Read and written on the parent Test, so the value is shared by every version of that test.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Token() As String
        Get
            Return Test.Token
        End Get
        Set(ByVal value As String)
            Test.Token = value
        End Set
    End Property

    Private _testKey As DataAccess.TestVerKey
    <XmlIgnore()> _
    Public Property Key() As DataAccess.TestVerKey
        Get
            Return _testKey
        End Get
        Set(ByVal value As DataAccess.TestVerKey)
            ' The module list is re-keyed too, so modules keep following this version when the key
            ' is replaced.
            _testKey = value
            Modules.Key = value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property TestId() As System.Guid
        Get
            Return Key.Guid
        End Get
        Set(ByVal value As System.Guid)
            Key.Guid = value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Ver() As Version
        Get
            Return Key.Ver
        End Get
        Set(ByVal value As Version)
            ' Only the numeric version value is copied into the key. UpdateCurrent then re-checks
            ' whether this version still matches the parent's current one.
            Key.VerVal = value.Val
            UpdateCurrent()
        End Set
    End Property

    <XmlAttribute("TestVer")> _
    Public Property TestVerString() As String
        Get
            Return Ver.Text
        End Get
        Set(ByVal Value As String)
            ' Sets the version from its text form. Unlike the Ver setter, this does not call
            ' UpdateCurrent.
            Key.VerText = Value
        End Set
    End Property

    Private m_sTestName As String
    ''' <summary>
    ''' This setter and every other plain field setter below store the value and then call
    ''' DoAutoSave.
    ''' </summary>
    Public Property TestName() As String
        Get
            Return m_sTestName
        End Get
        Set(ByVal Value As String)
            m_sTestName = Value
            DoAutoSave()
        End Set
    End Property


    Private m_sCreatedBy As String
    Public Property CreatedBy() As String
        Get
            Return m_sCreatedBy
        End Get
        Set(ByVal Value As String)
            m_sCreatedBy = Value
            DoAutoSave()
        End Set
    End Property


    Private m_sEmail As String
    Public Property Email() As String
        Get
            Return m_sEmail
        End Get
        Set(ByVal Value As String)
            m_sEmail = Value
            DoAutoSave()
        End Set
    End Property


    Private m_sDescription As String
    Public Property Description() As String
        Get
            Return m_sDescription
        End Get
        Set(ByVal Value As String)
            m_sDescription = Value
            DoAutoSave()
        End Set
    End Property


    Private m_dDateOfCreation As Date
    Public Property CreationDate() As Date
        Get
            Return m_dDateOfCreation
        End Get
        Set(ByVal Value As Date)
            m_dDateOfCreation = Value
            DoAutoSave()
        End Set
    End Property


    Private m_bIsDownloaded As Boolean
    Public Property IsDownloaded() As Boolean
        Get
            Return m_bIsDownloaded
        End Get
        Set(ByVal Value As Boolean)
            m_bIsDownloaded = Value
            DoAutoSave()
        End Set
    End Property


    ''' <summary>
    ''' Recomputed on every read by summing the question counts of all modules. A version with no
    ''' modules gives 0.
    ''' </summary>
    Public ReadOnly Property NumberOfQuestions() As Integer
        Get
            Dim NumQ As Integer = 0
            Dim Mdl As ModuleVer
            For Each Mdl In Modules()
                NumQ += Mdl.Questions.Count
            Next
            Return NumQ
        End Get
    End Property


    Private m_lTotalTime As Long
    Public Property TotalTime() As Long
        Get
            Return m_lTotalTime
        End Get
        Set(ByVal Value As Long)
            m_lTotalTime = Value
            DoAutoSave()
        End Set
    End Property


    Private m_lOrganizationId As Integer
    Public Property OrganizationId() As Integer
        Get
            Return m_lOrganizationId
        End Get
        Set(ByVal Value As Integer)
            m_lOrganizationId = Value
            DoAutoSave()
        End Set
    End Property


    Private m_bGeneralPublic As Boolean
    Public Property GeneralPublic() As Boolean
        Get
            Return m_bGeneralPublic
        End Get
        Set(ByVal Value As Boolean)
            m_bGeneralPublic = Value
            DoAutoSave()
        End Set
    End Property


    Private m_bFree As Boolean
    Public Property Free() As Boolean
        Get
            Return m_bFree
        End Get
        Set(ByVal Value As Boolean)
            m_bFree = Value
            DoAutoSave()
        End Set
    End Property


    Private m_dLastDownLoadDate As Date
    Public Property LastDownloadDate() As Date
        Get
            Return m_dLastDownLoadDate
        End Get
        Set(ByVal Value As Date)
            m_dLastDownLoadDate = Value
            DoAutoSave()
        End Set
    End Property


    Private m_bCombineAllModules As Boolean
    Public Property CombineAllModules() As Boolean
        Get
            Return m_bCombineAllModules
        End Get
        Set(ByVal Value As Boolean)
            m_bCombineAllModules = Value
            DoAutoSave()
        End Set
    End Property


    Private m_cPrice As Double
    Public Property Price() As Double
        Get
            Return m_cPrice
        End Get
        Set(ByVal Value As Double)
            m_cPrice = Value
            DoAutoSave()
        End Set
    End Property

    ''' <summary>
    ''' For example, the name "Algebra" with modules holding 4, 5 and 3 questions gives "Algebra
    ''' (12)".
    ''' </summary>
    Public ReadOnly Property NameCount() As String
        Get
            Return m_sTestName & " (" & NumberOfQuestions & ")"
        End Get
    End Property


#End Region

#Region "Test Objects Properties"
    Private m_ModuleList As TestModuleList
    <XmlIgnore()> _
    Public ReadOnly Property Modules() As TestModuleList
        Get
            ' Created on first access with the key current at that moment. Later key changes reach
            ' it through the Key setter.
            If m_ModuleList Is Nothing Then m_ModuleList = New TestModuleList(Key)
            Return m_ModuleList
        End Get
    End Property


    Private m_TestLanguageList As TestLanguageList
    <XmlIgnore()> _
    Public ReadOnly Property Languages() As TestLanguageList
        Get
            If m_TestLanguageList Is Nothing Then m_TestLanguageList = New TestLanguageList(Me)
            Return m_TestLanguageList
        End Get
    End Property


    ''' <summary>
    ''' Exposes the language list's ids for XML serialization as elements named LanguageId. The
    ''' region, category, level and type id properties below follow the same pattern.
    ''' </summary>
    <XmlArrayItem("LanguageId")> _
    Public ReadOnly Property LanguageIds() As StudyBuddyPairList.BaseList
        Get
            Return Languages.Ids
        End Get
    End Property


    Private m_TestRegionList As TestRegionList
    <XmlIgnore()> _
    Public ReadOnly Property Regions() As TestRegionList
        Get
            If m_TestRegionList Is Nothing Then m_TestRegionList = New TestRegionList(Me)
            Return m_TestRegionList
        End Get
    End Property

    <XmlArrayItem("RegionId")> _
    Public ReadOnly Property RegionIds() As StudyBuddyPairList.BaseList
        Get
            Return Regions.Ids
        End Get
    End Property


    Private m_TestCategoryList As TestCategoryList
    <XmlIgnore()> _
    Public ReadOnly Property Categories() As TestCategoryList
        Get
            If m_TestCategoryList Is Nothing Then m_TestCategoryList = New TestCategoryList(Me)
            Return m_TestCategoryList
        End Get
    End Property

    <XmlArrayItem("CategoryId")> _
    Public ReadOnly Property CategoryIds() As StudyBuddyPairList.BaseList
        Get
            Return Categories.Ids()
        End Get

    End Property

    Private m_TestLevelList As TestLevelList
    <XmlIgnore()> _
    Public ReadOnly Property Levels() As TestLevelList
        Get
            If m_TestLevelList Is Nothing Then m_TestLevelList = New TestLevelList(Me)
            Return m_TestLevelList
        End Get
    End Property


    <XmlArrayItem("LevelId")> _
    Public ReadOnly Property LevelIds() As StudyBuddyPairList.BaseList
        Get
            Return Levels.Ids()
        End Get

    End Property

    Private m_TestTypeList As TestTypeList
    <XmlIgnore()> _
    Public ReadOnly Property TypesList() As TestTypeList
        Get
            If m_TestTypeList Is Nothing Then m_TestTypeList = New TestTypeList(Me)
            Return m_TestTypeList
        End Get
    End Property

    <XmlArrayItem("TypeId")> _
    Public ReadOnly Property TypeIds() As StudyBuddyPairList.BaseList
        Get
            Return TypesList.Ids
        End Get
    End Property
#End Region

#Region "TestVer.IsValid, VerifyAll, Verify, ArchiveFileName "



    ''' <summary>
    ''' Runs a full Verify on each read and discards the failure details, keeping only the pass or
    ''' fail result.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property IsValid() As Boolean
        Get
            Dim fails As New VerifyFailureList
            Return Verify(fails)
        End Get
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property ArchiveFileName() As String
        Get
            ' Combines AppName, the resource test name, the Guid and the version text, separated
            ' by spaces and dots, and ends in ".zip". Export uses this name for the archive it
            ' writes.
            Return AppName & " " & Resources.TestName & " " & TestId.ToString & "." & Key.Ver.ToString & ".zip"
        End Get
    End Property

    Public ReadOnly Property Test() As Test
        Get
            ' Looked up in Test.All on every read, so it returns Nothing when no parent with this
            ' key is loaded.
            Return StudyBuddy.BusinessLogic.Test.All.Find(Key.TestKey)
        End Get
    End Property

    Public ReadOnly Property IsCurrent() As Boolean
        Get
            Dim current As Boolean = False
            If Test IsNot Nothing Then
                ' False whenever the parent is missing. Otherwise true only when the parent's
                ' current version equals this one.
                current = Test.CurrentTestVersion.Equals(Me.Ver)
            End If
            Return current
        End Get
    End Property

#End Region

#Region "_Table.ExecuteGet, ExecuteReqrite "
    Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
        Get
            ' An unsaved object with an empty key has no row.
            If _testKey.IsEmpty Then Return Nothing
            Return Tbl.TestVerDataSet._Table.FindByTestIdTestVer(_testKey.Guid, _testKey.Ver.Val)
        End Get
    End Property

    Friend Overrides Sub GetDataRowFromProperties(ByVal row As Data.DataRow)
        With CType(row, DataAccess.ClientDbTestVer._TableRow)
            ' Key columns are written only for a non-empty key. A new row therefore keeps a null
            ' TestId, which BeforeInsert uses as its signal to create the parent Test.
            If Not _testKey.IsEmpty Then
                .TestId = _testKey.Guid
                .TestVer = _testKey.VerVal
            End If
            .TestName = m_sTestName
            .CreatedBy = m_sCreatedBy
            .Email = m_sEmail
            .Description = m_sDescription
            .DateOfCreation = m_dDateOfCreation
            .IsDownloaded = m_bIsDownloaded
            .TotalTime = m_lTotalTime
            .OrganizationId = m_lOrganizationId
            .IsGeneralPublic = m_bGeneralPublic
            .IsFree = m_bFree
            .LastDownloadDate = m_dLastDownLoadDate
            .IsCombineAllModules = m_bCombineAllModules
            .Price = m_cPrice
        End With
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As Data.DataRow)
        With CType(row, DataAccess.ClientDbTestVer._TableRow)
            _testKey.Guid = .TestId
            _testKey.TestVerVal = .TestVer
            ' A row whose key reads back empty cannot be matched by CurrentRow, so loading it is
            ' refused.
            If _testKey.IsEmpty Then Throw New InvalidOperationException(
                "Retrieved an row with an empty key from a dataset.")
            m_sTestName = .TestName.ToString()
            m_sCreatedBy = .CreatedBy.ToString()
            m_sEmail = .Email.ToString()
            m_sDescription = .Description.ToString()
            m_dDateOfCreation = .DateOfCreation
            m_bIsDownloaded = .IsDownloaded

            ' An empty TotalTime is read as 0, and an empty OrganizationId below falls back to 1,
            ' matching the values SetPropertiesToNull uses.
            If .TotalTime.ToString.Length = 0 Then _
                m_lTotalTime = 0 _
            Else _
                m_lTotalTime = .TotalTime

            If .OrganizationId.ToString.Length = 0 Then _
                m_lOrganizationId = 1 _
                Else _
                m_lOrganizationId = .OrganizationId

            m_bGeneralPublic = .IsGeneralPublic
            m_bFree = .IsFree
            m_dLastDownLoadDate = .LastDownloadDate
            m_bCombineAllModules = .IsCombineAllModules
            m_cPrice = .Price
        End With
    End Sub

    Protected Overrides Sub SetPropertiesToNull()
        m_sTestName = ""
        m_sCreatedBy = ""
        m_sEmail = ""
        m_sDescription = ""
        m_dDateOfCreation = Now
        m_bIsDownloaded = False
        m_lTotalTime = 0
        m_lOrganizationId = 1
        m_bGeneralPublic = True
        m_bFree = False
        m_dLastDownLoadDate = Now
        m_bCombineAllModules = False
        m_cPrice = 0.0
    End Sub

    ''' <summary>
    ''' Unlike SetPropertiesToNull, this leaves IsDownloaded and TotalTime at whatever value they
    ''' already hold.
    ''' </summary>
    Protected Overrides Sub SetPropertiesToDefault()
        m_sTestName = "New Test Name"
        m_sCreatedBy = "your name here"
        m_sEmail = "youremailaddress@yourisp.com"
        m_sDescription = "short description here"
        m_dDateOfCreation = Now
        m_lOrganizationId = 1
        m_bGeneralPublic = True
        m_bFree = False
        m_dLastDownLoadDate = Now
        m_bCombineAllModules = False
        m_cPrice = 0.0
    End Sub


    ''' <summary>
    ''' Runs before a new row is stored and makes sure a parent Test exists and the row carries both
    ''' key columns.
    ''' </summary>
    Protected Overrides Sub BeforeInsert(ByVal row As System.Data.DataRow)
        'creates a corresponding test, primary key, name
        If row("TestId") IsNot DBNull.Value Then
            'UpdateTest
            Dim testId As Guid
            Dim ver As New Version
            testId = row("TestId")
            ver.Val = CType(row("TestVer"), Integer)

            Dim testKey As New DataAccess.TestKey(testId)
            Dim cTest As Test = CType(StudyBuddy.BusinessLogic.Test.All.Find(testKey), Test)

            ' Unknown test: a parent is created with this key and version as its current version,
            ' saved, and registered in Test.All.
            If cTest Is Nothing Then
                cTest = New Test
                cTest.AutoSave = False
                cTest.Key = testKey
                cTest.CurrentTestVersion = ver
                cTest.Save()
                StudyBuddy.BusinessLogic.Test.All.Add(cTest)
            Else

                ' A known parent only moves forward. For example, with current value 3, inserting
                ' value 5 makes 5 current, while inserting 2 leaves 3.
                If cTest.CurrentTestVersion.Val < ver.Val Then cTest.CurrentTestVersion = ver
            End If


        End If


        ' No TestId at all: a fresh Test is saved, and its Guid and current version are copied
        ' into both this object and the row.
        If row("TestId") Is DBNull.Value Then
            Dim ceTest As New Test
            ceTest.Save()
            TestId = ceTest.Key.Guid
            TestVerString = ceTest.CurrentTestVersion.ToString
            row("TestId") = ceTest.Key.Guid
            row("TestVer") = ceTest.CurrentTestVersion.Val
        End If


        ' Covers rows that have a TestId but no version: the parent's current version is used.
        If row("TestVer") Is DBNull.Value Then
            'then sets the new testver to the newly generated testver
            TestVerString = Test.CurrentTestVersion.ToString
            row("TestVer") = Test.CurrentTestVersion.Val
        End If
    End Sub

    Protected Overrides ReadOnly Property Table() As DataAccess.Table
        Get
            Return Tbl
        End Get
    End Property

    ''' <summary>
    ''' The row is deleted first, then the object is dropped from both shared lists so neither keeps
    ''' pointing at it.
    ''' </summary>
    Public Overrides Sub Delete()
        MyBase.Delete()
        All.RemoveObject(Me)
        If Current.Contains(Me) Then Current.Remove(Me)
    End Sub

    Public Overrides Sub Insert()
        MyBase.Insert()
        All.AddObject(Me)
        ' Current.Contains guards against listing the same version twice.
        If IsCurrent AndAlso Not Current.Contains(Me) Then Current.Add(Me)
    End Sub

    ''' <summary>
    ''' The base row is saved before the modules and id lists, which are keyed by this version.
    ''' Current is re-checked in case the version changed.
    ''' </summary>
    Public Overrides Sub Save()
        MyBase.Save()
        UpdateCurrent()
        Modules.Update()
        Categories.Save()
        Languages.Save()
        Levels.Save()
        Regions.Save()
        TypesList.Save()
    End Sub

    Public Overrides Function ToString() As String
        Return TestName
    End Function

    ''' <summary>
    ''' Derived from the key, so two objects with equal keys hash alike.
    ''' </summary>
    Public Overrides Function GetHashCode() As Int32
        Return Key.GetHashCode
    End Function

    Private Function GetRowById(ByVal testId As DataAccess.TestVerKey) As DataAccess.ClientDbTestVer._TableRow
        Return Tbl.TestVerDataSet._Table.FindByTestIdTestVer(testId.Guid, testId.Ver.Val)
    End Function

    Private Function GetNewRow() As DataAccess.ClientDbTestVer._TableRow
        Return CType(Tbl.TestVerDataSet._Table.NewRow, DataAccess.ClientDbTestVer._TableRow)
    End Function

#End Region

#Region "Verify"
    ''' <summary>
    ''' Failures are gathered in a local list and then appended to the caller's list. The result
    ''' reflects only this version's failures, not entries already in the caller's list. A version
    ''' with no modules reports one NoModules failure and skips the module checks.
    ''' </summary>
    Public Function Verify(ByVal failures As VerifyFailureList) As Boolean
        Dim myFailures As New VerifyFailureList()

        If Modules.Count <= 0 Then
            myFailures.Add(New TestVerifyFailure(Me, TestVerifyFailure.TestVerifyFailureType.NoModules))
        Else
            Modules.Verify(myFailures)
        End If

        failures.AddRange(myFailures)
        Return myFailures.Count = 0
    End Function

    ''' <summary>
    ''' Throws VerifyException carrying every failure found. Returns normally only when there are
    ''' none.
    ''' </summary>
    Public Sub Verify()
        Dim failures As New VerifyFailureList
        Verify(failures)
        If failures.Count > 0 Then Throw New VerifyException(failures)

    End Sub
#End Region

#Region "Export"
    ''' <summary>
    ''' When validating, a failed check throws before any file is written. The archive holds
    ''' test.xml plus one archive per module, each exported into the same folder first. An older
    ''' archive with the same name is deleted before compressing. Returns the archive path.
    ''' </summary>
    Public Function Export(ByVal exppath As String, Optional ByVal isValidate As Boolean = True) As String
        If isValidate Then Verify()
        SaveToXML(exppath)
        Using z As New nsoftware.IPWorksZip.Zip
            Dim tempZipName As String = Path.Combine(exppath, ArchiveFileName)

            z.ArchiveFile = tempZipName
            z.RecurseSubdirectories = False
            z.IncludeFiles(Path.Combine(exppath, "test.xml"))

            Dim mdl As ModuleVer
            For Each mdl In Modules()
                'then module
                mdl.Export(exppath, isValidate)
                z.IncludeFiles(Path.Combine(exppath, mdl.ArchiveFileName))
            Next

            If File.Exists(tempZipName) Then File.Delete(tempZipName)
            z.Compress()
            Return z.ArchiveFile
        End Using
    End Function

    ''' <summary>
    ''' Exports into the system temp folder.
    ''' </summary>
    Public Function Export(Optional ByVal isVerify As Boolean = True) As String
        Return Export(Path.GetTempPath, isVerify)
    End Function
#End Region

#Region "SaveToXML"
    ''' <summary>
    ''' Any existing test.xml is deleted first because OpenWrite does not truncate, so a shorter new
    ''' document would otherwise leave old bytes at the end.
    ''' </summary>
    Public Sub SaveToXML(ByVal pathName As String)
        Dim fi As New FileInfo(Path.Combine(pathName, "test.xml"))

        'now the main test file
        If fi.Exists Then fi.Delete()

        Dim fstr As FileStream = fi.OpenWrite
        Try

            ' Serializes with the runtime type. The XmlInclude attributes on the class declare the
            ' extra types the serializer may meet.
            Dim xml As New XmlSerializer(Me.GetType)
            xml.Serialize(fstr, Me)
            fstr.Flush()
            fstr.Close()

        Finally
            fstr.Close()
        End Try
    End Sub
#End Region

#Region "NewVersion"
    ''' <summary>
    ''' Moves every module to a new version, then takes the increment of the parent's current
    ''' version, not of this object's own version, as the new version. After saving under the new
    ''' key, it makes this version the parent's current one.
    ''' </summary>
    Public Sub NewVersion()
        Dim m As ModuleVer
        For Each m In Modules()
            m.NewVersion()
        Next
        Ver = Test.CurrentTestVersion.GetIncrement()
        ' The list's rows still carry the old versions, so each module is added again to get a
        ' row under the new key; the old version keeps its rows.
        For Each m In New ArrayList(Modules)
            Modules.RemoveObject(m)
            Modules.Add(m)
        Next
        Save()
        Test.CurrentTestVersion = Ver
        Test.Save()
        UpdateCurrent()
    End Sub
#End Region

#Region "IsModuleInOtherTests, ModuleIsInAny"

    ''' <summary>
    ''' Stops at the first module found in any other version. This object is excluded by reference.
    ''' </summary>
    Public ReadOnly Property IsModuleInOtherTests() As Boolean

        Get
            Dim IsInOtherTests As Boolean = False
            Dim mdl As ModuleVer
            For Each mdl In Modules()
                If ModuleIsInAny(mdl, Me) Then
                    IsInOtherTests = True
                    Exit For
                End If
            Next
            Return IsInOtherTests
        End Get
    End Property

    ''' <summary>
    ''' With exclude left as Nothing, every version in All is checked, including any that holds mdl
    ''' itself.
    ''' </summary>
    Public Shared Function ModuleIsInAny(ByVal mdl As ModuleVer, Optional ByVal exclude As TestVer = Nothing) As Boolean
        Dim IsIn As Boolean = False
        Dim t As TestVer
        For Each t In All()
            If t IsNot exclude AndAlso t.Modules.Contains(mdl) Then
                IsIn = True
                Exit For
            End If
        Next

        Return IsIn

    End Function
#End Region

#Region "AutoSave, UpdateCurrent"

    ''' <summary>
    ''' Setting this propagates to the module list and all five id lists, so one switch decides
    ''' whether edits anywhere in the version save immediately.
    ''' </summary>
    <XmlIgnore()> _
    Public Overrides Property AutoSave() As Boolean
        Get
            Return MyBase.AutoSave
        End Get
        Set(ByVal Value As Boolean)
            MyBase.AutoSave = Value
            Modules.AutoSave = Value
            Categories.AutoSave = Value
            Languages.AutoSave = Value
            Levels.AutoSave = Value
            Regions.AutoSave = Value
            TypesList.AutoSave = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds or removes this object so that Current matches IsCurrent, without creating duplicates.
    ''' </summary>
    Protected Sub UpdateCurrent()
        If IsCurrent Then
            If Not Current.Contains(Me) Then Current.Add(Me)
        Else
            If Current.Contains(Me) Then Current.Remove(Me)
        End If
    End Sub
#End Region

End Class
