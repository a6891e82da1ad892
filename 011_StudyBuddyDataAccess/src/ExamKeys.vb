' Builds composite keys for exam records by nesting simpler keys: ExamTestKey joins a TestVerKey
' with a student IdKey, ExamModuleKey joins an ExamTestKey with a ModuleVerKey, and
' ExamQuestionKey joins an ExamModuleKey with a question-number IdKey. Each composite stores the
' result of Clone on every component it is given and then runs Init, which appends the components'
' Filters to its own in that nesting order. Flat properties such as TestId or StudentId read and
' write straight through the chain to the innermost key, while Clear, IsEmpty, ToString and Clone
' delegate to the components.
Imports StudyBuddy.Common
Public Class ExamTestKey
    Inherits Key
#Region "Constructors"
    ''' <summary>
    ''' Must run after _testKey and _stdKey hold their final objects, because it takes the filters
    ''' of whatever objects they reference at that moment; it also forces the student filter's
    ''' column to StudentId, whatever name a passed-in key carried.
    ''' </summary>
    Public Sub Init()
        _stdKey.Filter.ColumnName = "StudentId"
        Filters.AddRange(TestKey.Filters)
        Filters.AddRange(StudentKey.Filters)
    End Sub
    Public Sub New()
        Init()
    End Sub
    ''' <summary>
    ''' Stores the results of Clone on the other key's two parts, not the parts themselves.
    ''' </summary>
    Public Sub New(ByVal exam As ExamTestKey)
        _testKey = CType(exam.TestKey.Clone, TestVerKey)
        _stdKey = CType(exam.StudentKey.Clone, IdKey)
        Init()
    End Sub
    Public Sub New(ByVal test As TestVerKey, ByVal student As IdKey)
        _testKey = CType(test.Clone, TestVerKey)
        _stdKey = CType(student.Clone, IdKey)
        Init()
    End Sub
#End Region
#Region "Class Members"
    ''' <summary>
    ''' Field initializers supply a default test key and a StudentId key holding -1; the two
    ''' non-default constructors replace both before Init runs.
    ''' </summary>
    Private _testKey As New TestVerKey
    Private _stdKey As New IdKey("StudentId", -1)
#End Region
#Region "Properties"
    Public ReadOnly Property TestKey() As TestVerKey
        Get
            Return _testKey
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes the GUID of the nested test key, so a change shows up through TestKey as
    ''' well.
    ''' </summary>
    Public Property TestId() As Guid
        Get
            Return TestKey.Guid
        End Get
        Set(ByVal Value As Guid)
            TestKey.Guid = Value
        End Set
    End Property
    Public ReadOnly Property TestVer() As Version
        Get
            Return TestKey.Ver
        End Get
    End Property
    Public Property TestVerVal() As Integer
        Get
            Return TestKey.VerVal
        End Get
        Set(ByVal Value As Integer)
            TestKey.VerVal = Value
        End Set
    End Property
    Public ReadOnly Property StudentKey() As IdKey
        Get
            Return _stdKey
        End Get
    End Property
    Public Property StudentId() As Integer
        Get
            Return StudentKey.Id
        End Get
        Set(ByVal Value As Integer)
            StudentKey.Id = Value
        End Set
    End Property
#End Region
#Region "Methods"
    Public Overrides Function ToString() As String
        Return TestKey.ToString + "-" + StudentKey.ToString
    End Function
    Public Overrides Sub Clear()
        _testKey.Clear()
        _stdKey.Clear()
    End Sub
    ''' <summary>
    ''' Empty as soon as either part is empty; Or evaluates both sides.
    ''' </summary>
    Public Overrides ReadOnly Property IsEmpty() As Boolean
        Get
            Return _testKey.IsEmpty Or _stdKey.IsEmpty
        End Get
    End Property
    ''' <summary>
    ''' Goes through the two-key constructor, which clones each field again before Init.
    ''' </summary>
    Public Overrides Function Clone() As Key
        Return New ExamTestKey(_testKey, _stdKey)
    End Function
#End Region
End Class
Public Class ExamQuestionKey
    Inherits Key
#Region "Constructors"
    ''' <summary>
    ''' Renames the question filter's column to QuestionNum, then appends the exam-module filters
    ''' ahead of the question filter; the constructor calls it only after placing the cloned parts.
    ''' </summary>
    Private Sub Init()
        QuestionNumberKey.Filter.ColumnName = "QuestionNum"
        Filters.AddRange(ExamModuleKey.Filters)
        Filters.AddRange(QuestionNumberKey.Filters)
    End Sub
    Public Sub New()
        Init()
    End Sub
    Public Sub New(ByVal emk As ExamModuleKey, ByVal q As IdKey)
        _modKey = CType(emk.Clone, ExamModuleKey)
        _quesNumKey = CType(q.Clone, IdKey)
        Init()
    End Sub
#End Region
#Region "Class Members"
    ''' <summary>
    ''' Defaults for the parameterless constructor: an empty ExamModuleKey and a QuestionNum key
    ''' holding -1.
    ''' </summary>
    Private _modKey As New ExamModuleKey
    Private _quesNumKey As New IdKey("QuestionNum", -1)
#End Region
#Region "Properties"
    Public ReadOnly Property ExamModuleKey() As ExamModuleKey
        Get
            Return _modKey
        End Get
    End Property
    Public Property TestId() As Guid
        Get
            Return ExamModuleKey.TestId
        End Get
        Set(ByVal Value As Guid)
            ExamModuleKey.TestId = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter passes on only Value.Val: TestVerVal writes that integer into the Val of the
    ''' Version that ExamModuleKey.TestVer returns, so assigning a version whose Val is 3 sets the
    ''' nested Val to 3 without storing the passed object.
    ''' </summary>
    Public Property TestVer() As Version
        Get
            Return ExamModuleKey.TestVer
        End Get
        Set(ByVal Value As Version)
            TestVerVal = Value.Val
        End Set
    End Property
    ''' <summary>
    ''' Works through TestVer, reading and writing Val on the Version object it returns rather than
    ''' calling ExamModuleKey.TestVerVal.
    ''' </summary>
    Public Property TestVerVal() As Integer
        Get
            Return TestVer.Val
        End Get
        Set(ByVal Value As Integer)
            TestVer.Val = Value
        End Set
    End Property
    Public Property ModuleId() As Guid
        Get
            Return ExamModuleKey.ModuleId
        End Get
        Set(ByVal Value As Guid)
            ExamModuleKey.ModuleId = Value
        End Set
    End Property
    ''' <summary>
    ''' As with TestVer, only Value.Val is passed on, through ModuleVerVal to the nested module
    ''' version.
    ''' </summary>
    Public Property ModuleVer() As Version
        Get
            Return ExamModuleKey.ModuleVer
        End Get
        Set(ByVal Value As Version)
            ModuleVerVal = Value.Val
        End Set
    End Property
    Public Property ModuleVerVal() As Integer
        Get
            Return ModuleVer.Val
        End Get
        Set(ByVal Value As Integer)
            ModuleVer.Val = Value
        End Set
    End Property
    Public Property StudentId() As Integer
        Get
            Return ExamModuleKey.StudentId
        End Get
        Set(ByVal Value As Integer)
            ExamModuleKey.StudentId = Value
        End Set
    End Property
    ''' <summary>
    ''' Private; outside code reaches the question number only through QuestionNum.
    ''' </summary>
    Private ReadOnly Property QuestionNumberKey() As IdKey
        Get
            Return _quesNumKey
        End Get
    End Property
    Public Property QuestionNum() As Integer
        Get
            Return _quesNumKey.Id
        End Get
        Set(ByVal Value As Integer)
            _quesNumKey.Id = Value
        End Set
    End Property
#End Region
#Region "Methods"

    Public Overrides Sub Clear()
        ExamModuleKey.Clear()
        QuestionNumberKey.Clear()
    End Sub
    ''' <summary>
    ''' Empty when either the question number or the module part is empty.
    ''' </summary>
    Public Overrides ReadOnly Property IsEmpty() As Boolean
        Get
            Return QuestionNumberKey.IsEmpty Or ExamModuleKey.IsEmpty
        End Get
    End Property
    ''' <summary>
    ''' Uses a colon before the question part, unlike the hyphens inside ExamModuleKey.ToString;
    ''' with test text T, student S, module M and question Q the result is T-S-M:Q.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return ExamModuleKey.ToString + ":" + _quesNumKey.ToString
    End Function
    Public Overrides Function Clone() As Key
        Return New ExamQuestionKey(ExamModuleKey, QuestionNumberKey)
    End Function
#End Region
End Class
Public Class ExamModuleKey
    Inherits Key
#Region "Constructors"
    ''' <summary>
    ''' Sets no column names itself; the filters are the ExamTestKey filters followed by the module
    ''' key's, named by those keys.
    ''' </summary>
    Private Sub Init()
        Filters.AddRange(ExamTestKey.Filters)
        Filters.AddRange(ModuleKey.Filters)
    End Sub
    Public Sub New()
        Init()
    End Sub
    ''' <summary>
    ''' Copy constructor used by Clone; it stores Clone results of both parts before Init.
    ''' </summary>
    Public Sub New(ByVal exam As ExamModuleKey)
        _testKey = CType(exam.ExamTestKey.Clone, ExamTestKey)
        _modKey = CType(exam.ModuleKey.Clone, ModuleVerKey)
        Init()
    End Sub
    Public Sub New(ByVal exam As ExamTestKey, ByVal _mod As ModuleVerKey)
        _testKey = CType(exam.Clone, ExamTestKey)
        _modKey = CType(_mod.Clone, ModuleVerKey)
        Init()
    End Sub
#End Region
#Region "Class Members"
    Private _testKey As New ExamTestKey
    Private _modKey As New ModuleVerKey
#End Region
#Region "Properties"
    Public ReadOnly Property ExamTestKey() As ExamTestKey
        Get
            Return _testKey
        End Get
    End Property
    Public Property TestId() As Guid
        Get
            Return ExamTestKey.TestId
        End Get
        Set(ByVal Value As Guid)
            ExamTestKey.TestId = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter passes on only Value.Val, via ExamTestKey.TestVerVal to the test key's VerVal.
    ''' </summary>
    Public Property TestVer() As Version
        Get
            Return ExamTestKey.TestVer
        End Get
        Set(ByVal Value As Version)
            TestVerVal = Value.Val
        End Set
    End Property
    Public Property TestVerVal() As Integer
        Get
            Return ExamTestKey.TestVerVal
        End Get
        Set(ByVal Value As Integer)
            ExamTestKey.TestVerVal = Value
        End Set
    End Property
    Public Property StudentId() As Integer
        Get
            Return ExamTestKey.StudentId
        End Get
        Set(ByVal Value As Integer)
            ExamTestKey.StudentId = Value
        End Set
    End Property
    Public ReadOnly Property ModuleKey() As ModuleVerKey
        Get
            Return _modKey
        End Get
    End Property
    Public Property ModuleId() As Guid
        Get
            Return ModuleKey.Guid
        End Get
        Set(ByVal Value As Guid)
            ModuleKey.Guid = Value
        End Set
    End Property
    Public Property ModuleVer() As Version
        Get
            Return ModuleKey.Ver
        End Get
        Set(ByVal Value As Version)
            ModuleVerVal = Value.Val
        End Set
    End Property
    Public Property ModuleVerVal() As Integer
        Get
            Return ModuleKey.VerVal
        End Get
        Set(ByVal Value As Integer)
            ModuleKey.VerVal = Value
        End Set
    End Property
#End Region
#Region "Methods"
    Public Overrides Function ToString() As String
        Return ExamTestKey.ToString + "-" + ModuleKey.ToString
    End Function
    Public Overrides Sub Clear()
        _testKey.Clear()
        _modKey.Clear()
    End Sub
    Public Overrides ReadOnly Property IsEmpty() As Boolean
        Get
            Return _testKey.IsEmpty Or _modKey.IsEmpty
        End Get
    End Property
    ''' <summary>
    ''' Relies on the copy constructor, which clones both parts before Init.
    ''' </summary>
    Public Overrides Function Clone() As Key
        Return New ExamModuleKey(Me)
    End Function
#End Region
End Class
