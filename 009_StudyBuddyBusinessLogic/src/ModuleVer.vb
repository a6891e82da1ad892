Imports System
Imports System.Collections
Imports System.IO
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.Serialization
Imports StudyBuddy.DataAccess
Imports nsoftware.IPWorksZip
Imports StudyBuddy.Common

''' <summary>
''' A Module version.  Modules folders will be stored as $(approot)/Modules/Nameofmodule
'''   this should be given when a module is created or given to the user when a module is
'''   imported.  If the user renames a module, their will need to be smarts in this class
'''   to deal with renames, always saving as the user sees.  If a module name is changed,
'''   it should remove the current folder and save again as the new module name.
''' </summary>
<XmlInclude(GetType(Question))> _
<XmlInclude(GetType(Language))> _
Public Class ModuleVer
    Inherits StudyBuddyObject

    ''' <summary>
    ''' Names of the media subfolders inside a module's folder. CheckSubDir accepts only these
    ''' three, and Export zips the top-level files of exactly these three next to module.xml.
    ''' </summary>
    Public Const AudioPath As String = "Audio"
    Public Const ImagePath As String = "Images"
    Public Const VideoPath As String = "Video"

    ''' <summary>
    ''' Every module folder sits under a Modules folder beside the executable. DirInfo, GetFilePath
    ''' and the zip helpers all combine this root with ModulePath to reach a module's files.
    ''' </summary>
    Private ReadOnly Property Root() As String
        Get
            Return Path.Combine(Application.StartupPath, "Modules")
        End Get
    End Property
    ''' <summary>
    ''' Display name for a new module, built from the localized resource text.
    ''' </summary>
    Public Shared ReadOnly DefaultName As Object = "New " & StudyBuddyResources.Resources.ModuleName
    ''' <summary>
    ''' This shared list is built lazily and holds only the modules whose version equals their
    ''' parent AModule's current version. Insert, Delete and UpdateCurrent keep it in step after it
    ''' exists.
    ''' </summary>
    Public Shared ReadOnly Property Current() As ArrayList
        Get
            If _current Is Nothing Then LoadCurrent()
            Return _current
        End Get
    End Property

    ''' <summary>
    ''' Filters All once through IsCurrent. Each check looks up the module's AModule, so every
    ''' module in All needs a registered parent here. A later call leaves an already built list
    ''' untouched.
    ''' </summary>
    Private Shared Sub LoadCurrent()
        If _current Is Nothing Then
            _current = New ArrayList()
            For Each m As ModuleVer In All
                If m.IsCurrent Then
                    _current.Add(m)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Creates and sorts the shared list only on first use. Every later call through All returns
    ''' that same instance, so additions and removals made elsewhere are seen by all callers.
    ''' </summary>
    Private Shared Sub LoadAll()
        If _all Is Nothing Then
            _all = New ModuleVerList
            _all.Sort()
        End If
    End Sub

    ''' <summary>
    ''' Both ImportPath and LoadFromXML read module.xml through this reader. DTD processing is
    ''' prohibited and no resolver is set, so the document cannot pull in external entities or files
    ''' while it is deserialized.
    ''' </summary>
    Private Shared Function SafeXmlReader(ByVal input As Stream) As XmlReader
        Dim settings As New XmlReaderSettings
        settings.DtdProcessing = DtdProcessing.Prohibit
        settings.XmlResolver = Nothing
        Return XmlReader.Create(input, settings)
    End Function

    ''' <summary>
    ''' True only when dir resolves to a folder strictly below baseDir, compared without regard to
    ''' case. A separator is appended to the base, so with base C:\App\Modules the folder
    ''' C:\App\Modules\x.1 passes, while C:\App\Modules itself and C:\App\ModulesX\y both fail.
    ''' </summary>
    Private Shared Function IsInsideFolder(ByVal dir As String, ByVal baseDir As String) As Boolean
        Dim sep As Char = Path.DirectorySeparatorChar
        Dim full As String = Path.GetFullPath(dir).TrimEnd(sep, Path.AltDirectorySeparatorChar)
        Dim basePath As String = Path.GetFullPath(baseDir).TrimEnd(sep, Path.AltDirectorySeparatorChar) & sep
        Return full.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Imports an unpacked module folder. module.xml is read a first time only for its key. If that
    ''' key is already in All, the installed object is returned and no files are touched. Otherwise
    ''' the full ModuleVer is deserialized, its target folder is checked, any module with the same
    ''' key and any old folder are removed, the files are copied in, and Save records the module.
    ''' </summary>
    Public Shared Function ImportPath(ByVal exppath As Object) As ModuleVer
        Dim xmlFile As FileInfo
        Dim fstream As FileStream
        Try
            Dim xs As New XmlSerializer(GetType(DummyModuleVer))
            xmlFile = New FileInfo(Path.Combine(exppath, ModuleFileName))
            fstream = xmlFile.OpenRead
            Dim dm As DummyModuleVer = xs.Deserialize(SafeXmlReader(fstream))
            fstream.Close()
            ' A known key means the module is already installed. The caller gets the existing
            ' instance, not the imported data.
            Dim [module] As ModuleVer = ModuleVer.All.FindByKey(dm.Key)
            If [module] Is Nothing Then
                xmlFile = New FileInfo(Path.Combine(exppath, ModuleFileName))
                fstream = xmlFile.OpenRead
                [module] = Serializer.Deserialize(SafeXmlReader(fstream))
                fstream.Close()
                ' The target folder comes from the ModuleId and ModuleVersion attributes in the
                ' imported XML, through ModulePath. This check runs before any delete or copy, so
                ' the destructive steps below never act on a folder that resolves outside Modules.
                If Not IsInsideFolder([module].XmlFileInfo.DirectoryName, [module].Root) Then
                    Throw New InvalidDataException("The module folder must be inside the Modules folder.")
                End If
                ' Any registered module with the same key is deleted through Delete, which removes
                ' its row, its list entries and its folder. Any directory still left at the target
                ' is then cleared recursively, with SetWritable applied first.
                Dim tm As ModuleVer = ModuleVer.All.FindByKey([module].Key)
                If tm IsNot Nothing Then
                    tm.Delete()
                End If
                If Directory.Exists([module].XmlFileInfo.DirectoryName) Then
                    FileSys.SetWritable([module].XmlFileInfo.DirectoryName)
                    Directory.Delete([module].XmlFileInfo.DirectoryName, True)
                End If
                ' Copies the whole extracted folder, module.xml and media subfolders, into the
                ' module's own folder. Save then writes the database row, writes module.xml again
                ' from the object, and updates Current.
                FileSys.CopyDir(exppath, [module].XmlFileInfo.DirectoryName)
                [module].Save()
            End If
            Return [module]

        Finally
            If fstream IsNot Nothing Then
                fstream.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Unzips into one fixed folder under the system temp path, then hands that folder to
    ''' ImportPath. The Zip component is disposed in Finally whether or not the import throws.
    ''' </summary>
    Public Shared Function ImportZip(ByVal fileName As String) As ModuleVer
        Dim archive As Zip
        Try
            archive = New Zip
            Dim imppath As String = Path.Combine(Path.GetTempPath, AppName & " Module Import")
            archive.ArchiveFile = fileName
            archive.ExtractToPath = imppath
            ' The old temp folder must be cleared before extraction. Otherwise files left from an
            ' earlier import would be copied into this module by ImportPath.
            If Directory.Exists(imppath) Then
                Directory.Delete(imppath, True)
            End If
            archive.ExtractAll()
            Return ModuleVer.ImportPath(imppath)
        Finally
            If archive IsNot Nothing Then
                archive.Dispose()
            End If

        End Try
    End Function

#Region "Constructors"

    ''' <summary>
    ''' Parameterless constructor, as XmlSerializer requires when it builds a ModuleVer from
    ''' module.xml. AutoSave is switched off for such instances.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.AutoSave = False
    End Sub

    ''' <summary>
    ''' The key is cloned into _modKey while the caller's key goes to the table. Load then fills the
    ''' properties from the database row through LoadFromDb.
    ''' </summary>
    Public Sub New(ByVal modkey As ModuleVerKey)
        MyBase.New()
        _modKey = CType(modkey.Clone, ModuleVerKey)
        Me.Tbl.Key = modkey
        Me.Load()
    End Sub

    ''' <summary>
    ''' Same as the key constructor, but it uses a caller-supplied table instead of letting Tbl
    ''' create one.
    ''' </summary>
    Public Sub New(ByVal modkey As ModuleVerKey, ByVal tbl As ClientTableModuleVer)
        MyBase.New()
        _modKey = CType(modkey.Clone, ModuleVerKey)
        Me.Key = modkey
        Me._tbl = tbl
        Me.Load()
    End Sub

    ''' <summary>
    ''' Wraps an existing table without loading. The fields keep their declared defaults until Load
    ''' or a data row sets them.
    ''' </summary>
    Public Sub New(ByVal tbl As ClientTableModuleVer)
        MyBase.New()
        Me._tbl = tbl
    End Sub

    ''' <summary>
    ''' Creates a ModuleVer with default name and category.
    ''' </summary>
    ''' <param name="modName"></param>
    Public Sub New(ByVal modName As String)
        ' InitNew ends with Save, so constructing by name alone creates a database row and a
        ' module.xml on disk straight away.
        MyBase.New()
        Me.InitNew(modName)
    End Sub

    ''' <summary>
    ''' Creates an Module with the parameters passed in.
    ''' </summary>
    ''' <param name="modName">The name of the Module</param>
    ''' <param name="catId">The category of the Module</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal modName As String, ByVal catId As Integer)
        ' Same as the name-only constructor, but the given category id goes into CategoryIds
        ' instead of the fixed default.
        MyBase.New()
        InitNew(modName, catId)
    End Sub

    Public Sub New(ByVal modName As String, ByVal tbl As ClientTableModuleVer)
        MyBase.New()
        Me._tbl = tbl
        ' Falls back to the table of the shared All list, so the new module's row lands in the
        ' same table the list uses.
        If Me._tbl Is Nothing Then Me._tbl = ModuleVer.All.ModuleTable

        InitNew(modName)

    End Sub
#End Region

#Region "Shared Properties"
    ''' <summary>
    ''' Created lazily when no table was passed to a constructor. CurrentRow and Table both reach
    ''' the data through this property.
    ''' </summary>
    Public ReadOnly Property Tbl() As ClientTableModuleVer
        Get
            If _tbl Is Nothing Then _tbl = New ClientTableModuleVer
            Return _tbl
        End Get
    End Property

    ''' <summary>
    ''' Entry point to the shared module list. LoadAll guarantees a non-null, sorted instance.
    ''' </summary>
    Public Shared ReadOnly Property All() As ModuleVerList
        Get
            LoadAll()
            Return _all
        End Get
    End Property
    ''' <summary>
    ''' Cached serializer for the full ModuleVer graph, created on first use. ImportPath uses it to
    ''' build the module object.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If xs Is Nothing Then
                xs = New XmlSerializer(GetType(ModuleVer))
            End If
            Return xs
        End Get
    End Property
    ''' <summary>
    ''' Cached serializer for DummyModuleVer, used by LoadFromXML to read questions and id lists
    ''' without building a second ModuleVer.
    ''' </summary>
    Private Shared ReadOnly Property DummySerializer() As XmlSerializer
        Get
            If dxs Is Nothing Then
                dxs = New XmlSerializer(GetType(DummyModuleVer))
            End If
            Return dxs
        End Get
    End Property
#End Region

#Region "Child List Properties"

    ''' <summary>
    ''' Categories is not written to XML; only its ids are, through CategoryIds. The first access
    ''' with no list calls LoadFromXML, which fills all six child lists in one pass.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Categories() As CategoryList
        Get
            If _cats Is Nothing Then LoadFromXML()
            Return _cats
        End Get

        Set(ByVal Value As CategoryList)
            _cats = Value
        End Set
    End Property

    ''' <summary>
    ''' Questions are serialized in full, each as a Question element. Reading the getter may load
    ''' module.xml as a side effect.
    ''' </summary>
    <XmlArrayItem("Question")> _
    Public Property Questions() As QuestionList
        Get
            If _questions Is Nothing Then LoadFromXML()
            Return _questions
        End Get

        Set(ByVal Value As QuestionList)
            _questions = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the Ids list of Categories itself, not a copy. Adding to it, as InitNew does,
    ''' changes the category set directly, and reading it may trigger LoadFromXML.
    ''' </summary>
    <XmlArrayItem("CategoryId")> _
    Public ReadOnly Property CategoryIds() As StudyBuddyPairList.BaseList
        Get
            Return Me.Categories.Ids
        End Get
    End Property

    <XmlArrayItem("TypeId")> _
    Public ReadOnly Property TypeIds() As StudyBuddyPairList.BaseList
        Get
            ' Serialized view of Types; the same lazy-load and shared-list rules apply as for
            ' CategoryIds.
            Return Me.Types.Ids
        End Get
    End Property

    <XmlIgnore()> _
    Public Property Types() As TypesList
        Get
            If _types Is Nothing Then LoadFromXML()
            Return _types
        End Get
        Set(ByVal Value As TypesList)
            _types = Value
        End Set
    End Property

    <XmlArrayItem("LanguageId")> _
    Public ReadOnly Property LanguageIds() As StudyBuddyPairList.BaseList
        Get
            ' Serialized view of Languages; it returns the list's own Ids.
            Return Languages.Ids
        End Get
    End Property

    <XmlIgnore()> _
    Public Property Languages() As LanguageList
        Get
            If _langs Is Nothing Then LoadFromXML()
            Return _langs
        End Get

        Set(ByVal Value As LanguageList)
            _langs = Value
        End Set
    End Property

    <XmlArrayItem("LevelId")> _
    Public ReadOnly Property LevelIds() As StudyBuddyPairList.BaseList
        Get
            ' Serialized view of Levels; it returns the list's own Ids.
            Return Levels.Ids
        End Get
    End Property

    <XmlIgnore()> _
    Public Property Levels() As LevelList
        Get
            If _levels Is Nothing Then LoadFromXML()
            Return _levels
        End Get

        Set(ByVal Value As LevelList)
            _levels = Value
        End Set
    End Property

    <XmlArrayItem("RegionId")> _
    Public ReadOnly Property RegionIds() As StudyBuddyPairList.BaseList
        Get
            ' Serialized view of Regions; it returns the list's own Ids.
            Return Regions.Ids
        End Get
    End Property

    <XmlIgnore()> _
    Public Property Regions() As RegionList
        Get
            If _regs Is Nothing Then LoadFromXML()
            Return _regs
        End Get

        Set(ByVal Value As RegionList)
            _regs = Value
        End Set
    End Property
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Gets/Sets the Guid for the modules unique id.
    ''' </summary>
    <XmlAttribute()> _
    Public Property ModuleId() As Guid
        Get
            ' ModuleId and ModuleVersion are the two XML attributes that identify the module. They
            ' write straight into _modKey, so deserialization rebuilds the key that ModulePath,
            ' CurrentRow and All lookups depend on.
            Return _modKey.Guid
        End Get

        Set(ByVal Value As Guid)
            _modKey.Guid = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Version() As Version
        Get
            ' Changes the key's version directly. Unlike the Ver setter, it leaves the Current
            ' list alone, which is why NewVersion calls UpdateCurrent itself.
            Return _modKey.Ver
        End Get

        Set(ByVal Value As Version)
            _modKey.Ver = Value
        End Set
    End Property

    <XmlAttribute("ModuleVersion")> _
    Public Property ModuleVersion() As String
        Get
            ' Text form of the key's version, used for the XML attribute and as part of the folder
            ' name.
            Return _modKey.VerText
        End Get

        Set(ByVal Value As String)
            _modKey.VerText = Value
        End Set
    End Property

    Public ReadOnly Property ModulePath() As String
        Get
            ' Folder name is the module guid and the version text joined by a dot. Each version of
            ' one module therefore has its own folder under Modules, which NewVersion relies on
            ' when it copies the files.
            Return Me.ModuleId.ToString & "." & Me.ModuleVersion
        End Get
    End Property

    Public Shared ReadOnly Property ModuleFileName() As String
        Get
            Return "module.xml"
        End Get
    End Property

    ''' <summary>
    ''' The moduleVers name
    ''' </summary>
    Public Property ModuleName() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

    ''' <summary>
    ''' The ModuleVers description
    ''' </summary>
    Public Property ModuleDesc() As String
        Get
            Return _desc
        End Get
        Set(ByVal Value As String)
            _desc = Value
        End Set
    End Property

    ''' <summary>
    ''' Who created this ModuleVer.
    ''' </summary>
    Public Property Creator() As String
        Get
            Return _creator
        End Get
        Set(ByVal Value As String)
            _creator = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the CreationDate of the ModuleVer
    ''' </summary>
    Public Property CreationDate() As DateTime
        Get
            Return _creationDate
        End Get
        Set(ByVal Value As DateTime)
            _creationDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets the creators email address.
    ''' </summary>
    Public Property Email() As String
        Get
            Return _email
        End Get
        Set(ByVal Value As String)
            _email = Value
        End Set
    End Property

    ''' <summary>
    ''' Bit indicating whether or not this Module was downloaded.  Should
    '''   possibly be moved to AModule.
    ''' </summary>
    Public Property IsDownload() As Boolean
        Get
            Return _isDownload
        End Get
        Set(ByVal Value As Boolean)
            _isDownload = Value
        End Set
    End Property

    ''' <summary>
    ''' Bit specifying if the user want's the questions of the Module to display
    '''   in a random order.
    ''' </summary>
    Public Property IsAllowRandom() As Boolean
        Get
            Return _isAllowRandom
        End Get

        Set(ByVal Value As Boolean)
            _isAllowRandom = Value
        End Set
    End Property

    Public ReadOnly Property ModuleFolder() As String
        Get
            Return Folder
        End Get
    End Property

    ''' <summary>
    ''' Holds only a file name, with no folder. DefaultImageFileName and Verify resolve it under the
    ''' Images subfolder.
    ''' </summary>
    Public Property DefaultPictureFileName() As String
        Get
            Return _defaultPictureFileName
        End Get
        Set(ByVal Value As String)
            If Value = "default.jpg" Then
            End If
            _defaultPictureFileName = Value
        End Set
    End Property

    Public Property OrganizationId() As Integer
        Get
            Return _organizationId
        End Get
        Set(ByVal Value As Integer)
            _organizationId = Value
        End Set
    End Property

    Public Property IsGeneralPublic() As Boolean
        Get
            Return _isGeneralPublic
        End Get
        Set(ByVal Value As Boolean)
            _isGeneralPublic = Value
        End Set
    End Property

    Public Property IsFree() As Boolean
        Get
            Return _isFree
        End Get
        Set(ByVal Value As Boolean)
            _isFree = Value
        End Set
    End Property

    ''' <summary>
    ''' Name and the other XmlIgnore aliases below forward to serialized properties, so the same
    ''' value is not written to module.xml twice.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Name() As String
        Get
            Return Me.ModuleName
        End Get
        Set(ByVal Value As String)
            Me.ModuleName = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property NameCount() As String
        Get
            ' For example, a module named Verbs with 12 questions gives "Verbs (12)". Counting the
            ' questions may load module.xml.
            Return Name & " (" & Me.NumberOfQuestions & ")"
        End Get
    End Property

    Public ReadOnly Property NumberOfQuestions() As Integer
        Get
            Return Me.Questions.Count
        End Get
    End Property

    <XmlIgnore()> _
    Public Property QuestionsRotate() As Boolean
        Get
            Return Me.IsAllowRandom
        End Get
        Set(ByVal Value As Boolean)
            Me.IsAllowRandom = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Free() As Boolean
        Get
            Return Me.IsFree
        End Get
        Set(ByVal Value As Boolean)
            Me.IsFree = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property GeneralPublic() As Boolean
        Get
            Return Me.IsGeneralPublic
        End Get
        Set(ByVal Value As Boolean)
            Me.IsGeneralPublic = Value
        End Set
    End Property


    <XmlIgnore()> _
    Public Property Description() As String
        Get
            Return Me.ModuleDesc
        End Get
        Set(ByVal Value As String)
            Me.ModuleDesc = Value
        End Set
    End Property


    <XmlIgnore()> _
    Public Property Picture() As String
        Get
            Return Me.DefaultPictureFileName
        End Get
        Set(ByVal Value As String)
            Me.DefaultPictureFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' Checks the resolved default picture path, so its result depends on the Picture name and the
    ''' current ModulePath.
    ''' </summary>
    Public ReadOnly Property IsDefImageFlash() As Boolean
        Get
            Return MMFile.IsFlash(Me.DefaultImageFileName)
        End Get
    End Property

    Public ReadOnly Property DefaultImageFileName() As String
        Get
            Return GetImageFilePath(Me.Picture)
        End Get
    End Property

    ''' <summary>
    ''' The image is loaded once and cached. Nothing is returned for a Flash file or a missing file.
    ''' Image.FromFile keeps the file locked while the image lives, so Delete disposes the cached
    ''' image before it removes the folder.
    ''' </summary>
    Public ReadOnly Property DefaultImage() As Image
        Get
            If _defImg Is Nothing AndAlso (Not Me.IsDefImageFlash) Then
                Dim picPath As String = Me.DefaultImageFileName
                Dim pic As New FileInfo(picPath)
                If pic.Exists Then _defImg = Image.FromFile(picPath)
            End If
            Return _defImg
        End Get
    End Property
#End Region

#Region "StudyBuddyObject Properties"
    <XmlIgnore()> _
    Public ReadOnly Property Folder() As String
        Get
            ' This is only the relative folder name. DirInfo supplies the full path under Modules.
            Return ModulePath
        End Get
    End Property

    <XmlIgnore()> _
    Public Property Key() As ModuleVerKey
        Get
            ' Replaces the key reference outright. Because ModuleId and ModuleVersion write into
            ' that object, whoever holds it shares later changes.
            Return _modKey
        End Get
        Set(ByVal Value As ModuleVerKey)
            _modKey = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Id() As ModuleVerKey
        Get
            Return Key
        End Get
        Set(ByVal Value As ModuleVerKey)
            Key = Value
        End Set
    End Property
#End Region

#Region "Public MethodOverrides"
    ''' <summary>
    ''' A new DirectoryInfo is built on each call, so Exists reflects the disk at that moment and
    ''' follows any key change.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property DirInfo() As DirectoryInfo
        Get
            Return New DirectoryInfo(Path.Combine(Me.Root, Me.ModulePath))
        End Get
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property XmlFileInfo() As FileInfo
        Get
            ' Path of module.xml inside the module's folder, used by SaveToXML, LoadFromXML and
            ' the folder check in ImportPath.
            Return New FileInfo(Path.Combine(DirInfo.FullName, ModuleFileName))
        End Get
    End Property

    ''' <summary>
    ''' Runs the full Verify and discards the failure details; True means no failure was found.
    ''' </summary>
    Public ReadOnly Property IsValid() As Boolean
        Get
            Dim failures As New VerifyFailureList
            Return Verify(failures)
        End Get
    End Property

    Public ReadOnly Property ArchiveFileName() As String
        Get
            ' Archive name combines the app name with ModulePath, so each module version exports
            ' to its own zip file.
            Return StudyBuddyObject.AppName & " Module " & Me.ModulePath & ".zip"
        End Get
    End Property

#End Region

#Region "Public MethodOverridesVars"
    <XmlIgnore()> _
    Public Property Ver() As Version
        Get
            Return _modKey.Ver
        End Get

        Set(ByVal Value As Version)
            ' Writes the numeric value into the existing key, then re-evaluates membership in
            ' Current, since a version change can make the module current or not current.
            Me.Key.VerVal = Value.Val
            UpdateCurrent()
        End Set
    End Property
#End Region

#Region "Public MethodOverridesVarsRO"
    Public ReadOnly Property AModule() As AModule
        Get
            ' Looks up the parent AModule by guid alone. IsCurrent dereferences the result, so
            ' callers need a registered parent.
            Return CType(StudyBuddy.BusinessLogic.AModule.All.Find(New ModuleKey(Me.ModuleId)), AModule)
        End Get
    End Property

    Public ReadOnly Property IsCurrent() As Boolean
        Get
            ' A module version is current when its version equals the parent's
            ' CurrentModuleVersion.
            Return Me.AModule.CurrentModuleVersion.Equals(Me.Ver)
        End Get
    End Property
#End Region

#Region "Public MethodOverridesVarsHides"
    ''' <summary>
    ''' The database save runs first because BeforeInsert may assign ModuleId and ModuleVer to a new
    ''' row, and that key decides the folder SaveToXML writes into. Current membership is updated
    ''' last, once the key is settled.
    ''' </summary>
    Public Overrides Sub Save()
        SaveToDb()
        SaveToXML()
        UpdateCurrent()
    End Sub

    Public Overrides Sub Load()
        ' Only the database row is read here. Questions and id lists come lazily from module.xml
        ' through the child list getters.
        LoadFromDb()
    End Sub

    Public Overrides Sub Delete()
        ' The folder is captured before the base delete runs, so it reflects the key as it stood
        ' before deletion. The module is then removed from All, from every TestVer that holds it
        ' and from Current, and the cached image is released before the folder is deleted
        ' recursively.
        Dim dir As DirectoryInfo = DirInfo
        MyBase.Delete()
        All.RemoveObject(Me)
        For Each tver As TestVer In TestVer.All
            If tver.Modules.Contains(Me) Then
                tver.Modules.RemoveObject(Me)
            End If
        Next
        If Current.Contains(Me) Then Current.Remove(Me)
        If _defImg IsNot Nothing Then
            _defImg.Dispose()
            _defImg = Nothing
        End If
        Try
            FileSys.SetWritable(dir.FullName)
            dir.Delete(True)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "Protected Overridables"

    Protected Overrides ReadOnly Property CurrentRow() As DataRow
        Get
            ' Rows are found by the composite guid and numeric version. An empty key gives no row,
            ' so no lookup is made for a module not yet saved.
            If _modKey.IsEmpty Then Return Nothing
            Return Me.Tbl.ModuleVerDataSet._Table.FindByModuleIdModuleVer _
                (_modKey.Guid, _modKey.Ver.Val)
        End Get
    End Property

    Protected Overrides Sub BeforeInsert(ByVal row As DataRow)
        ' Row already carries a guid: its parent AModule is created and saved if missing.
        ' Otherwise the parent's current version is raised when this row is newer; with parent
        ' version 2, a row at 3 makes the parent 3, while a row at 1 leaves it at 2.
        If row("ModuleId") IsNot DBNull.Value Then
            Dim am As AModule
            Dim mver As New Version
            Dim mid As Guid = row("ModuleId")
            mver.Val = row("ModuleVer")
            Dim mk As New ModuleKey(mid)
            am = StudyBuddy.BusinessLogic.AModule.All.Find(mk)
            If am Is Nothing Then
                am = New AModule
                am.AutoSave = False
                am.Key = mk
                am.CurrentModuleVersion = mver
                am.Save()
                StudyBuddy.BusinessLogic.AModule.All.Add(am)
            ElseIf am.CurrentModuleVersion.Val < mver.Val Then
                am.CurrentModuleVersion = mver
            End If
        End If
        ' No guid yet: a new AModule is saved first and supplies both the guid and its current
        ' version. These are written to the properties and to the row, so the insert has a
        ' complete key.
        If row("ModuleId") Is DBNull.Value Then
            Dim amod As New AModule
            amod.Save()
            Me.ModuleId = amod.Key.Guid
            Me.ModuleVersion = amod.CurrentModuleVersion.ToString
            row("ModuleId") = amod.Key.Guid
            row("ModuleVer") = amod.CurrentModuleVersion.Val
        End If
        ' Guid present but no version: the version is taken from the parent's current version, in
        ' text form for the property and as a number for the row.
        If row("ModuleVer") Is DBNull.Value Then
            Me.ModuleVersion = Me.AModule.CurrentModuleVersion.ToString
            row("ModuleVer") = Me.AModule.CurrentModuleVersion.Val
        End If
    End Sub


    Friend Overrides Sub GetDataRowFromProperties(ByVal row As DataRow)
        Dim r As ClientDbModuleVer._TableRow = row
        ' Key columns are written only for a non-empty key. Otherwise they stay as they are in the
        ' row, and BeforeInsert handles the null guid or version.
        If Not Me.Key.IsEmpty Then
            r.ModuleId = Me.Key.Guid
            r.ModuleVer = Me.Key.VerVal
        End If
        r.ModuleName = _name
        r.ModuleDesc = _desc
        r.Creator = _creator
        r.CreationDate = _creationDate
        r.Email = _email
        r.IsDownload = _isDownload
        r.IsAllowRandom = _isAllowRandom
        r.DefaultPicture = _defaultPictureFileName
        r.OrganizationId = _organizationId
        r.IsGeneralPublic = _isGeneralPublic
        r.IsFree = _isFree
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As DataRow)
        Dim sr As ClientDbModuleVer._TableRow = row
        ' The key is rebuilt from the row's guid and numeric version, replacing whatever key
        ' object was held before.
        _modKey = New ModuleVerKey(sr.ModuleId, New Version(sr.ModuleVer))
        _name = sr.ModuleName
        _desc = sr.ModuleDesc
        _creator = sr.Creator
        _creationDate = sr.CreationDate
        _email = sr.Email
        _isDownload = sr.IsDownload
        _isAllowRandom = sr.IsAllowRandom
        _defaultPictureFileName = sr.DefaultPicture
        _organizationId = sr.OrganizationId
        _isGeneralPublic = sr.IsGeneralPublic
        _isFree = sr.IsFree
    End Sub

    Protected Overrides Sub SetPropertiesToNull()
        ' Resets to an empty key, which makes CurrentRow return Nothing and makes LoadFromXML skip
        ' reading any file. The module is marked general public and stamped with the current time.
        _modKey = New ModuleVerKey
        _name = ""
        _desc = ""
        _creator = ""
        _creationDate = DateTime.Now
        _email = ""
        _isDownload = False
        _isAllowRandom = False
        _defaultPictureFileName = ""
        _organizationId = 0
        _isGeneralPublic = True
        _isFree = False
    End Sub

    Protected Overrides Sub SetPropertiesToDefault()
        ' Sets descriptive defaults but leaves the key and the name alone. InitNew assigns the
        ' name straight after calling this.
        _desc = StudyBuddyResources.Resources.ModuleName & " Description"
        _creator = StudyBuddyResources.Resources.ModuleName & " Creator"
        _email = "user@domain.com"
        _creationDate = DateTime.Now
        _isDownload = False
        _isAllowRandom = False
        _defaultPictureFileName = ""
        _organizationId = 0
        _isGeneralPublic = True
        _isFree = False
    End Sub
#End Region

#Region "Protected Other"
    Protected Overrides ReadOnly Property Table() As StudyBuddy.DataAccess.Table
        Get
            ' Hands the lazily created Tbl to the base class for its database work.
            Return Me.Tbl
        End Get
    End Property
#End Region

#Region "public overrides"
    Public Overrides Sub Insert()
        ' After the base insert, the module is added to All if missing, and to Current when it is
        ' the parent's current version. The Contains checks keep both lists free of duplicates.
        Dim m As ModuleVerList = All
        MyBase.Insert()
        If Not m.Contains(Me) Then
            m.AddObject(Me)
        End If
        If Me.IsCurrent AndAlso (Not Current.Contains(Me)) Then
            ModuleVer.Current.Add(Me)
        End If
    End Sub
    Public Overrides Function ToString() As String
        Return ModuleName
    End Function
#End Region


#Region "Public Shared Methods"
    ''' <summary>
    ''' Exports each module that passes validation to the temp folder; invalid modules are skipped
    ''' instead of raising an error. Export validates a second time before it saves and zips.
    ''' </summary>
    Public Shared Sub ExportAll()
        Dim l As ModuleVerList = ModuleVer.All
        For Each m As ModuleVer In l
            If m.IsValid Then
                m.Export()
            End If
        Next
    End Sub
#End Region

#Region "HashMethods"
    Public Overrides Function GetHashCode() As Integer
        ' The hash follows the key, so it changes if ModuleId or the version is set on this
        ' instance.
        Return _modKey.GetHashCode
    End Function
#End Region

#Region "Private Methods"

#Region "Init Methods"
    Private Sub InitNew(ByVal modName As String)
        ' Delegates with a fixed default category id.
        InitNew(modName, 69)
    End Sub


    Private Sub InitNew(ByVal modName As String, ByVal catId As Integer)
        ' Adds one id to each of the five id lists: the given category, and 1 for language,
        ' region, level and type. Save then creates the database row, where BeforeInsert gives a
        ' keyless module a new parent, and writes module.xml.
        SetPropertiesToDefault()
        Name = modName
        CategoryIds.Add(catId)
        LanguageIds.Add(1)
        RegionIds.Add(1)
        LevelIds.Add(1)
        TypeIds.Add(1)
        Save()
    End Sub
#End Region

#End Region
    Private Sub CheckSubDir(ByVal typePath As String)
        ' Exact, case-sensitive match against the three constants. Any other name throws before a
        ' path is built.
        If typePath <> ImagePath _
                And typePath <> AudioPath _
                And typePath <> VideoPath Then
            Throw New ArgumentException("typePath must be the Image, Audio or VideoPath")
        End If
    End Sub

    Public Function GetFilePath(ByVal typePath As String, _
            ByVal fileName As String) As String
        ' Builds Root\ModulePath\typePath\fileName and normalizes it through FileInfo.FullName.
        ' With Images and cat.jpg it gives ...\Modules\<ModulePath>\Images\cat.jpg; the file does
        ' not have to exist.
        CheckSubDir(typePath)
        Dim [char] As Char = System.IO.Path.DirectorySeparatorChar
        Dim dir As FileInfo = New FileInfo(Root & [char] & ModulePath & [char] & _
            typePath & [char] & fileName)
        Return dir.FullName
    End Function

    Public Function GetImageFilePath(ByVal fileName As String) As String
        Return GetFilePath(ImagePath, fileName)
    End Function

    Public Function GetVideoFilePath(ByVal fileName As String) As String
        Return GetFilePath(VideoPath, fileName)
    End Function

    Public Function GetAudioFilePath(ByVal fileName As String) As String
        Return GetFilePath(AudioPath, fileName)
    End Function

    Public Sub SetDefaultPictureFile(ByVal pic As String)
        ' Copies the picture into the Images folder, then stores only its bare file name, which is
        ' what GetImageFilePath expects.
        Dim picinfo As New FileInfo(pic)
        CopyFile(picinfo, ImagePath)
        Me.DefaultPictureFileName = picinfo.Name
    End Sub

    Public Sub CopyFile(ByVal fileName As String, ByVal subDir As String)
        Dim fi As New FileInfo(fileName)
        CopyFile(fi, subDir)
    End Sub

    Public Sub CopyFile(ByVal fi As FileInfo, ByVal subDir As String)
        ' The target keeps the source file's name inside the checked subfolder. A missing
        ' subfolder is created first. An existing file with the same name is kept unchanged, not
        ' overwritten.
        Dim fo As New FileInfo(GetFilePath(subDir, fi.Name))
        If Not fo.Directory.Exists Then
            fo.Directory.Create()
        End If
        If Not fo.Exists Then
            File.Copy(fi.FullName, fo.FullName)
        End If
    End Sub

#Region "SavingLoading"

    Public Sub SaveToXML()
        ' The folder is created before the file is opened. The old file is deleted first because
        ' OpenWrite does not truncate, and a shorter document would otherwise leave stale bytes at
        ' the end.
        If Not DirInfo.Exists Then
            DirInfo.Create()
        End If
        Dim xmlFile As FileInfo = XmlFileInfo
        If xmlFile.Exists Then xmlFile.Delete()
        Dim fstream As FileStream = xmlFile.OpenWrite
        Try
            ' Serializes by the runtime type, so a derived instance is written with its own
            ' members.
            Dim moduleVerSerializer As New XmlSerializer(Me.GetType)
            moduleVerSerializer.Serialize(fstream, Me)
            fstream.Flush()
            fstream.Close()
        Finally
            If fstream IsNot Nothing Then fstream.Close()
        End Try
    End Sub

    Public Sub SaveToDb()
        MyBase.Save()
    End Sub

    Public Sub LoadFromDb()
        MyBase.Load()
    End Sub

    Public Sub LoadFromXML()
        ' All six lists are made non-null first, so the lazy getters get an empty list even for a
        ' module with an empty key that has no file yet.
        If _questions Is Nothing Then _questions = New QuestionList
        If _cats Is Nothing Then _cats = New CategoryList
        If _langs Is Nothing Then _langs = New LanguageList
        If _levels Is Nothing Then _levels = New LevelList
        If _regs Is Nothing Then _regs = New RegionList
        If _types Is Nothing Then _types = New TypesList
        ' With a key set, module.xml must exist in the module folder or OpenRead throws. The
        ' questions list is replaced outright, while the ids are appended to the existing lists,
        ' with AutoSave held off while the values are assigned.
        If Not Me.Key.IsEmpty Then
            Dim f As FileStream = XmlFileInfo.OpenRead()
            Try
                Dim m As DummyModuleVer = DummySerializer.Deserialize(SafeXmlReader(f))
                f.Close()
                Me.AutoSave = False
                _questions = m.Questions
                For Each i As Integer In m.CategoryIds
                    _cats.Ids.Add(i)
                Next
                For Each i As Integer In m.LanguageIds
                    _langs.Ids.Add(i)
                Next
                For Each i As Integer In m.LevelIds
                    _levels.Ids.Add(i)
                Next
                For Each i As Integer In m.RegionIds
                    _regs.Ids.Add(i)
                Next
                For Each i As Integer In m.TypeIds
                    _types.Ids.Add(i)
                Next
                Me.AutoSave = True
            Finally
                f.Close()
            End Try
        End If
    End Sub

#End Region

#Region "Verify Methods (Private)"

    Public Function Verify(ByVal failures As VerifyFailureList)
        ' Failures are gathered in a local list, appended to the caller's list, and the result is
        ' True only when this call found none. Checks run in order: no questions, then no picture
        ' name (null or empty), then a missing picture file, then each question's own checks.
        Dim fail As New VerifyFailureList
        If Me.Questions.Count = 0 Then
            fail.Add(New ModuleVerifyFailure(Me, ModuleVerifyFailure.ModuleVerifyFailureType.NoQuestions, _
                    Me.Tbl))
        End If
        If Me.DefaultPictureFileName Is Nothing Then
            fail.Add(New ModuleVerifyFailure(Me, ModuleVerifyFailure.ModuleVerifyFailureType.NoDefaultPicture))
        ElseIf Me.DefaultPictureFileName.Length = 0 Then
            fail.Add(New ModuleVerifyFailure(Me, ModuleVerifyFailure.ModuleVerifyFailureType.NoDefaultPicture))
        End If
        VerifyPictureFileExists(fail)
        Questions.Verify(Me, fail)
        failures.AddRange(fail)
        Return (fail.Count = 0)
    End Function

    Protected Sub VerifyPictureFileExists(ByVal failures As VerifyFailureList)
        ' Runs only when a picture name is set, so a module with no name gets just the
        ' NoDefaultPicture failure, not this one as well.
        If Me.Picture IsNot Nothing AndAlso Me.Picture.Length > 0 AndAlso _
                Not System.IO.File.Exists(Me.GetFilePath(ModuleVer.ImagePath, Me.Picture)) Then
            failures.Add(New ModuleVerifyFailure(Me, ModuleVerifyFailure.ModuleVerifyFailureType.DefaultPictureDoesNotExist))
        End If
    End Sub

    Public Sub Verify()
        ' Throwing form of Verify. Every failure found is carried in a single VerifyException.
        Dim fails As New VerifyFailureList
        Verify(fails)
        If fails.Count > 0 Then
            Throw New VerifyException(fails)
        End If
    End Sub

#End Region

#Region "Zip Methods"

    Public Function Export(ByVal zipPath As String, Optional ByVal isValidate As Boolean = True) As String
        ' Verifies unless told not to, then saves so the zipped module.xml matches the object.
        ' module.xml goes in at the archive root and each media file under its subfolder name. An
        ' existing zip of the same name is deleted just before compressing.
        If isValidate Then Verify()
        Save()
        Dim dir As New FileInfo(Path.Combine(Root, ModulePath))
        Dim archive As Zip
        Dim zipFile As String = Path.Combine(zipPath, ArchiveFileName)

        Try
            archive = New Zip
            archive.ArchiveFile = zipFile
            archive.RecurseSubdirectories = False
            Me.ZipAddFile(archive, "", "module.xml")
            Me.ZipAddDir(archive, ModuleVer.AudioPath)
            Me.ZipAddDir(archive, ModuleVer.ImagePath)
            Me.ZipAddDir(archive, ModuleVer.VideoPath)

            If File.Exists(zipFile) Then File.Delete(zipFile)
            archive.Compress()
        Finally
            If archive IsNot Nothing Then archive.Dispose()
        End Try
        Return zipFile
    End Function

    Private Sub ZipAddFile(ByVal zipFile As Zip, ByVal subdir As String, ByVal fileName As String)
        ' Grows the file list by one and fills the new slot. With FileCount 3, slot 3 gets the
        ' archive name Images\a.jpg and the full source path under the module folder.
        Dim c As Integer = zipFile.FileCount
        zipFile.FileCount += 1
        Dim temp As String = Path.Combine(subdir, fileName)
        zipFile.FileCompressedName(c) = temp
        temp = Path.Combine(Root, ModulePath)
        Dim dir As New FileInfo(temp)
        temp = Path.Combine(dir.FullName, subdir)
        temp = Path.Combine(temp, fileName)
        zipFile.FileDecompressedName(c) = temp
    End Sub

    Private Sub ZipAddDir(ByVal zipFile As Zip, ByVal subdir As String)
        ' Only the top-level files of the subfolder are added. A missing subfolder adds nothing
        ' and raises no error.
        Dim dir As String = Path.Combine(Path.Combine(Root, ModulePath), subdir)
        Dim fi As FileInfo
        If Directory.Exists(dir) Then
            For Each f As String In Directory.GetFiles(dir)
                fi = New FileInfo(f)
                ZipAddFile(zipFile, subdir, fi.Name)
            Next
        End If
    End Sub

    Public Function Export() As String
        ' Validating export into the system temp folder; returns the zip path.
        Return Export(System.IO.Path.GetTempPath, True)
    End Function
#End Region

#Region "Version Methods"

    Protected Sub UpdateCurrent()
        ' Brings Current in line with IsCurrent, adding or removing this module without creating a
        ' duplicate.
        If IsCurrent Then
            If Not Current.Contains(Me) Then
                Current.Add(Me)
            End If
        Else
            If Current.Contains(Me) Then
                Current.Remove(Me)
            End If
        End If
    End Sub

    Public Sub NewVersion()
        ' Saves the current state, remembers the old folder, then moves the version to the
        ' parent's current version incremented through GetIncrement. Because the version changes
        ' before DirInfo is read again, the files are copied to a separate folder. Saving under
        ' the new key follows, then the parent's version is raised and saved. UpdateCurrent comes
        ' last so the result reflects the updated parent.
        Me.Save()
        Dim newDir As DirectoryInfo
        Dim oldDir As DirectoryInfo = Me.DirInfo
        Me.Version = Me.AModule.CurrentModuleVersion.GetIncrement
        newDir = Me.DirInfo
        FileSys.CopyDir(oldDir.FullName, newDir.FullName)
        Me.Save()
        Me.AModule.CurrentModuleVersion = Me.Version
        Me.AModule.Save()
        UpdateCurrent()
    End Sub

#End Region

#Region "Private Vars"
    ''' <summary>
    ''' Shared cache behind All; created once by LoadAll.
    ''' </summary>
    Private Shared _all As ModuleVerList
    ''' <summary>
    ''' Shared cache behind Current; built once by LoadCurrent from All.
    ''' </summary>
    Private Shared _current As ArrayList
    ''' <summary>
    ''' Serializers cached by the Serializer and DummySerializer properties.
    ''' </summary>
    Private Shared xs As XmlSerializer
    Private Shared dxs As XmlSerializer
    Private _tbl As ClientTableModuleVer
    Private _defVer As Version = New Version("1.0.0.0")
    ''' <summary>
    ''' Starts as an empty key, which CurrentRow, GetDataRowFromProperties and LoadFromXML treat as
    ''' a module that has not been saved yet.
    ''' </summary>
    Private _modKey As New ModuleVerKey

    Private _name As String = ""
    Private _desc As String = ""
    Private _creator As String = ""
    Private _creationDate As DateTime
    Private _email As String = ""
    Private _isDownload As Boolean
    Private _isAllowRandom As Boolean
    Private _defaultPictureFileName As String = ""
    Private _organizationId As Integer
    Private _isGeneralPublic As Boolean
    Private _isFree As Boolean
    ''' <summary>
    ''' Cached default picture, created by DefaultImage and disposed by Delete.
    ''' </summary>
    Private _defImg As Image
    ''' <summary>
    ''' Child lists stay Nothing until their first getter calls LoadFromXML, which fills all six
    ''' together.
    ''' </summary>
    Private _questions As QuestionList
    Private _cats As CategoryList
    Private _types As TypesList
    Private _langs As LanguageList
    Private _levels As LevelList
    Private _regs As RegionList
#End Region

End Class
