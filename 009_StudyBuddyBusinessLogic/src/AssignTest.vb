' Holds one student's test assignment, which is one row of a per-user client table with the test
' key, teacher, level, date, question count, delay, goals and e-mail options. Existing rows are
' loaded through GetAssignment. NewAssignment checks its arguments, applies defaults and inserts a
' row at once. Every property setter saves through DoAutoSave. The student's exam is looked up
' lazily by test key and student id, and the level flags read it. Delete removes that exam before
' the row.
Imports StudyBuddy.DataAccess

Public Class AssignTest
	Inherits StudyBuddyObject

#Region "Singleton ClientTable Pattern"
	''' <summary>
	''' Each instance has its own table, built on first access from the current Id.
	''' </summary>
	Private _tbl As ClientTableTestAssign
    Public ReadOnly Property Tbl() As ClientTableTestAssign
        Get
            If _tbl Is Nothing Then
                _tbl = New ClientTableTestAssign(Id)
            End If
            Return _tbl
        End Get
    End Property
#End Region

#Region "User StudyBuddyKey Pattern"
    Private currentTest As TestVer ' the test currently being processed.

    ''' <summary>
    ''' -1 means no user; the constructors reject negative ids, and Delete sets it back to -1.
    ''' </summary>
    Private m_lUserId As Integer = -1
    Public ReadOnly Property Id() As Integer
        Get
            Return m_lUserId
        End Get
    End Property

    ''' <summary>
    ''' Starts empty, which IsTestAssigned reads as no test. It is filled from the row's TestId and
    ''' TestVer on load, or cloned from the key passed at creation.
    ''' </summary>
    Private _testKey As New TestVerKey()
    Public ReadOnly Property TestKey() As TestVerKey
        Get
            Return _testKey
        End Get
    End Property


#End Region



#Region "New Member Variables"

	Private m_iPresentStatus As Integer
	Public Property Status() As Integer
		Get
			Return m_iPresentStatus
		End Get
		Set(ByVal Value As Integer)
			m_iPresentStatus = Value
            ' Each setter stores the field and then calls DoAutoSave. The constructors and the row
            ' sync write the fields directly, so they do not save.
            DoAutoSave()
		End Set
	End Property


	Private m_lTeacherId As Integer
    Public Property TeacherId() As Integer
        Get
            Return m_lTeacherId
        End Get
        Set(ByVal Value As Integer)
            m_lTeacherId = Value
            DoAutoSave()
        End Set
    End Property

    Private tch As User
    Public ReadOnly Property Teacher() As User
        Get
            ' The teacher is fetched again when the cached teacher's Id no longer matches
            ' TeacherId, so a change of TeacherId shows on the next read.
            If tch Is Nothing Then
                tch = CType(User.GetUser(TeacherId), User)
            ElseIf tch.Id <> TeacherId Then
                tch = CType(User.GetUser(TeacherId), User)
            End If
            Return tch
        End Get
    End Property

	Private m_iTestLevel As ExamLevel
    Public Property Level() As ExamLevel
        Get
            Return m_iTestLevel
        End Get
        Set(ByVal Value As ExamLevel)
            m_iTestLevel = Value
            DoAutoSave()
        End Set
    End Property

	Private m_dTestDate As Date
    Public Property TestDate() As Date
        Get
            Return m_dTestDate
        End Get
        Set(ByVal Value As Date)
            m_dTestDate = Value
            DoAutoSave()
        End Set
    End Property

	Private m_iNumberToAsk As Integer
    Public Property NumberToAsk() As Integer
        Get
            Return m_iNumberToAsk
        End Get
        Set(ByVal Value As Integer)
            m_iNumberToAsk = Value
            DoAutoSave()
        End Set
    End Property

	Private m_lDelay As Long
    Public Property Delay() As Long
        Get
            Return m_lDelay
        End Get
        Set(ByVal Value As Long)
            m_lDelay = Value
            DoAutoSave()
        End Set
    End Property

    ''' <summary>
    ''' These four flags read the level of the loaded Exam, not this assignment's Level property.
    ''' They need Exam to be non-null, and that requires an assigned test.
    ''' </summary>
    ReadOnly Property MustBeCorrect() As Boolean
        Get
            Return Exam.TestLevel = ExamLevel.MidTerm
        End Get
    End Property

    ReadOnly Property ShowCorrect() As Boolean
        Get
            Return Exam.TestLevel = ExamLevel.OpenBook
        End Get
    End Property

    ''' <summary>
    ''' For example, at MidTerm: MustBeCorrect is True, ShowCorrect is False, and ShowReasons and
    ''' HintsAllowed are True. Only Finals turns reasons and hints off.
    ''' </summary>
    ReadOnly Property ShowReasons() as Boolean
        Get
        return Exam.TestLevel <> ExamLevel.Finals
        End Get
    End Property

    ReadOnly Property HintsAllowed() As Boolean
        Get
            Return Exam.TestLevel <> ExamLevel.Finals
        End Get
    End Property

	Private m_sOpenBookGoal As Decimal
    Public Property OpenBookGoal() As Decimal
        Get
            Return m_sOpenBookGoal
        End Get
        Set(ByVal Value As Decimal)
            m_sOpenBookGoal = Value
            DoAutoSave()
        End Set
    End Property

	Private m_sMidTermGoal As Decimal
    Public Property MidTermGoal() As Decimal
        Get
            Return m_sMidTermGoal
        End Get
        Set(ByVal Value As Decimal)
            m_sMidTermGoal = Value
            DoAutoSave()
        End Set
    End Property

	Private m_sFinalsGoal As Decimal
    Public Property FinalsGoal() As Decimal
        Get
            Return m_sFinalsGoal
        End Get
        Set(ByVal Value As Decimal)
            m_sFinalsGoal = Value
            DoAutoSave()
        End Set
    End Property

	Private m_bEmailModule As Boolean
    Public Property EmailModule() As Boolean
        Get
            Return m_bEmailModule
        End Get
        Set(ByVal Value As Boolean)
            m_bEmailModule = Value
            DoAutoSave()
        End Set
    End Property

    Private m_bEmailTest As Boolean
    Public Property EmailTest() As Boolean
        Get
            Return m_bEmailTest
        End Get
        Set(ByVal Value As Boolean)
            m_bEmailTest = Value
            DoAutoSave()
        End Set
    End Property

    Private m_bCombineModules As Boolean
    Public Property CombineModules() As Boolean
        Get
            Return m_bCombineModules
        End Get
        Set(ByVal Value As Boolean)
            m_bCombineModules = Value
            DoAutoSave()
        End Set
    End Property

    ReadOnly Property IsTestAssigned() As Boolean
        Get
            ' Assigned means only that TestKey is non-empty. Delete clears the key, and so does
            ' loading a row whose TestId is null.
            Return Not TestKey.IsEmpty
        End Get
    End Property

    ReadOnly Property AssignedTest() As TestVer
        Get
            ' The TestVer is built once from TestKey and cached; Nothing is returned while no test
            ' is assigned.
            If currentTest Is Nothing AndAlso IsTestAssigned Then
                currentTest = new TestVer(TestKey)
            End If
            Return currentTest
        End Get
    End Property

    #End Region

    ''' <summary>
    ''' Only calls the base Insert. The creating constructor calls it after all fields are set.
    ''' </summary>
    Public Overrides Sub Insert()
        MyBase.Insert()
    End Sub

    ReadOnly Property TeachersEmail() as string
        Get
            ' Goes through Teacher, so the first read loads the user for TeacherId.
            Return Teacher.EMail
        End Get
    End Property

    ''' <summary>
    ''' Returns Object, so callers must cast the result to AssignTest; the constructor it calls
    ''' loads the existing row for the user.
    ''' </summary>
    Public Shared Function GetAssignment(userId As Integer ) as Object
        Return New AssignTest(userId)
    End Function
    ''' <summary>
    ''' Builds and inserts a new assignment in one call; the constructor throws for a null or empty
    ''' key or a negative userId.
    ''' </summary>
    Public Shared Function NewAssignment(userId As Integer, key As TestVerKey, teachId as Integer) as Object
        Return New AssignTest(userId, key, teachId)
    End Function
#region "Exam Instance"
    Private _exam As ExamTest
    Public ReadOnly Property Exam() As ExamTest
        Get
            If _exam Is Nothing AndAlso IsTestAssigned Then
                ' The key joins TestKey with a StudentId IdKey for this user. The result is cached
                ' only when non-null, so a missing exam is looked up again on every read.
                _exam = ExamTest.GetExam(New ExamTestKey(TestKey, New IdKey("StudentId", Id)))
            End If
            Return _exam
        End Get
    End Property

    Private Function InitializeExam() as ExamTest
        ' if exam is started it can't be restarted.
        If _exam IsNot Nothing AndAlso Not _exam.Key.IsEmpty AndAlso _exam.Completed = False then
            Throw new InvalidOperationException("Attempt to initialize a new exam while one is in progress.")
        End If
        'New 03/19/2011 bug fix
        If _exam is nothing Then
            ' With no cached exam, ExamTest creates a new one from this assignment. Otherwise the
            ' same object gets a new key for the current test and student and is set up again in
            ' place, so references already held to it still point to it.
            _exam = ExamTest.InitializeExam(Me)
        Else
            _exam.Key = New ExamTestKey(TestKey, New IdKey("StudentId", Id))
            ExamTest.InitializeExam(_exam, me)
        End If
        Return _exam
    End Function

    'New 3/18/2011
    Public Function InitializeTest() as ExamTest
        Dim exTest As ExamTest = InitializeExam()
        Return exTest
    End Function
    ''' <summary>
    ''' True for any exam with a non-empty key, completed or not; reading it may start the lookup in
    ''' Exam.
    ''' </summary>
    Public ReadOnly Property IsExamInProgress() As Boolean
        Get
            Return Exam IsNot Nothing AndAlso Not Exam.Key.IsEmpty
        End Get
    End Property
#End Region

    #region "default constructor"
    ''' <summary>
    ''' Leaves Id at -1 and TestKey empty and inserts nothing.
    ''' </summary>
    Private Sub New()
		SetPropertiesToDefault()
	End Sub
	#End Region

    #region "Constructor"
    'makes initialized object and inserts to db
    'puts a object that's not assigned into the db
    Private Sub New(userId as Integer, key as TestVerKey, teachId as Integer)
        ' Checks run in order, so a null key is reported before an empty key or a bad userId.
        If key is Nothing then
            Throw new ArgumentNullException("key", "TestKey can't be null when creating a Assignment.")
        ElseIf key.IsEmpty then
            Throw new ArgumentException("TestKey can't be empty when creating a Assignment.", "key")
        ElseIf userId < 0 then
            Throw new ArgumentException("Invalid UserId (must be >= 0) creating an assignment", "userId")
        End If

		SetPropertiesToDefault()
		m_lUserId = userId
        m_lTeacherId = teachId

        ' The key is cloned so that later changes to the caller's key object do not change this
        ' assignment.
        _testKey = CType(key.Clone(), TestVerKey)
        ' Insert runs last, after the defaults, ids and key are set, so the new row holds them
        ' all.
        Insert()
    End Sub

    'creates an object mirroring the passed DB record
    Private Sub New(userId As Integer)
        ' Id must be set before Load, because CurrentRow finds the row by it.
        m_lUserId = userId
        Load()
    End Sub

    #end region

    #region "DataSet / Properties Sync Pattern"
    Protected Overrides ReadOnly Property CurrentRow() As DataRow

		Get
			Return GetRowById(Me.Id)
		End Get

	End Property

	Friend Overrides Sub GetDataRowFromProperties(row As DataRow)
		' CShort on status, level and question count, and CInt on Delay, throw OverflowException
		' for values out of range; for example, a Delay of 3000000000 does not fit. The goals are
		' stored as Single.
		Dim trow As ClientDbTestAssign._TableRow = DirectCast(row, ClientDbTestAssign._TableRow)
		trow.UserId = Me.Id
        trow.TestId = Me.TestKey.Guid
        trow.TestVer = Me.TestKey.VerVal
        trow.PresentStatus = CShort(Me.m_iPresentStatus)
        trow.TeacherId = Me.m_lTeacherId
        ' The enum is stored as its number.
        trow.TestLevel = CShort(CInt(Me.m_iTestLevel))
        trow.TestDate = Me.m_dTestDate
        trow.NbrToAsk = CShort(Me.m_iNumberToAsk)
        trow.TimeDelay = CInt(Me.m_lDelay)
        trow.OpenBookGoal = Convert.ToSingle(Me.m_sOpenBookGoal)
        trow.MidTermGoal = Convert.ToSingle(Me.m_sMidTermGoal)
        trow.FinalsGoal = Convert.ToSingle(Me.m_sFinalsGoal)
        trow.EmailModule = Me.m_bEmailModule
        trow.EmailTest = Me.m_bEmailTest
        trow.CombineModules = Me.m_bCombineModules

	End Sub

	Friend Overrides Sub SetPropertiesFromDataRow(row As DataRow)

		Dim trow As ClientDbTestAssign._TableRow = DirectCast(row, ClientDbTestAssign._TableRow)

        ' A null TestId clears the key, so IsTestAssigned becomes False; otherwise both the id and
        ' the version are copied.
        if trow.IsTestIdNull then
            TestKey.Clear()
        Else
            TestKey.TestId = trow.TestId
            TestKey.TestVerVal = trow.TestVer
		End If
		Me.m_lUserId =              trow.UserId
        Me.m_iPresentStatus = CInt(trow.PresentStatus)
        Me.m_lTeacherId =           trow.TeacherId
        Me.m_iTestLevel = CType(CInt(trow.TestLevel), ExamLevel)
		if trow.TestDate.ToString.Length = 0 then
			Me.m_dTestDate = Now
        Else
            Me.m_dTestDate =            trow.TestDate
        End If
        Me.m_iNumberToAsk = CInt(trow.NbrToAsk)
        Me.m_lDelay = Convert.ToInt64(trow.TimeDelay)
        ' Each goal goes from Single back to Decimal, so a stored 85 comes back as 85.
        Me.m_sOpenBookGoal = new Decimal(trow.OpenBookGoal)
        Me.m_sMidTermGoal = new Decimal(trow.MidTermGoal)
        Me.m_sFinalsGoal = new Decimal(trow.FinalsGoal)
        Me.m_bEmailModule =         trow.EmailModule
        Me.m_bEmailTest =           trow.EmailTest
        Me.m_bCombineModules =      trow.CombineModules
    End Sub

    ''' <summary>
    ''' Defaults for a new assignment: status 0, teacher id 1, OpenBook, five questions, delay 60,
    ''' goals of 95, 85 and 75 for OpenBook, MidTerm and Finals, both e-mail options on, and modules
    ''' not combined.
    ''' </summary>
    Protected Overrides Sub SetPropertiesToDefault()
        Me.m_iPresentStatus = CInt(0)
			Me.m_lTeacherId = 1
        Me.m_iTestLevel = CType(CInt(ExamLevel.OpenBook), ExamLevel)
        Me.m_dTestDate = Now
        Me.m_iNumberToAsk = CInt(5)
        Me.m_lDelay = Convert.ToInt64(60)
        Me.m_sOpenBookGoal = new Decimal(95)
        Me.m_sMidTermGoal = new Decimal(85)
        Me.m_sFinalsGoal = new Decimal(75)
        Me.m_bEmailModule = True
        Me.m_bEmailTest = True
        Me.m_bCombineModules = False
	End Sub

	''' <summary>
	''' Unlike the defaults, this sets teacher id 0, zero questions, zero delay and each goal to 1.
	''' </summary>
	Protected Overrides Sub SetPropertiesToNull()
		Me.m_iPresentStatus =   0
		Me.m_lTeacherId =       0
		Me.m_iTestLevel =       ExamLevel.OpenBook
		Me.m_dTestDate =        Now
		Me.m_iNumberToAsk =     0
		Me.m_lDelay =           0
		Me.m_sOpenBookGoal =    1D
		Me.m_sMidTermGoal =     1D
		Me.m_sFinalsGoal =      1D
		Me.m_bEmailModule =     True
		Me.m_bEmailTest =       True
		Me.m_bCombineModules =  False
	End Sub

    ''' <summary>
    ''' The row is found by UserId, the key of the typed table, so a user has at most one assignment
    ''' row; the lookup returns Nothing when none matches.
    ''' </summary>
    Private Function GetRowById(usrId as Integer) As ClientDbTestAssign._TableRow
        Return Tbl.TestAssignDataSet._Table.FindByUserId(usrId)
    End Function

    Protected Overrides ReadOnly Property Table() As DataAccess.Table
        Get
            Return Tbl
        End Get
    End Property

    #End Region

    'deletes all the answers for a Assignment and then deletes the Assignment.
    Public Overrides Sub Delete()
        ' The exam is deleted only if it has a key, and the cached reference is then dropped.
        ' After the base deletes the row, Id and TestKey are reset so the object reads as
        ' unassigned.
        If Not Exam Is Nothing Then
            If Not Exam.Key.IsEmpty Then
                Exam.Delete()
            End If
            _exam = Nothing
        End If
        MyBase.Delete()
        m_lUserId = -1
        TestKey.Clear()
    End Sub

End Class
