' Tracks one student's attempt at a versioned test: an ExamTest record keyed by test, version and
' student, with one ExamModule record per test module and one ExamQuestion record per question,
' each persisted through its own client table. InitializeExam resets an attempt by clearing the
' child records, saving the assignment's settings, adding module records, then building the
' question keys in module order, shuffling them across the whole test or only within rotating
' modules, and adding them with their positions. ExamQuestionList keeps a cursor that drives the
' current question and module. ExamTest and ExamModule work out answered counts, points and
' percentage scores by scanning that question list, and ExamTest checks the score against the goal
' for its level. The test, lists and current module are cached lazily and dropped when Key changes
' to a different value.
Imports StudyBuddy.DataAccess
Imports StudyBuddy.Common
Imports System.Windows.Forms


''' <summary>
''' One exam attempt; the setters for TeacherId, TestLevel and ModulesCombined call DoAutoSave, so
''' code that sets several of them at once switches AutoSave off first and calls Save once.
''' </summary>
Public Class ExamTest
    Inherits StudyBuddyObject

#Region " Properties and Variables "

    ''' <summary>
    ''' Starts as a fresh key so Key, TestId and the other key readers never meet Nothing before a
    ''' load or insert.
    ''' </summary>
    Private _examKey As New ExamTestKey

    ''' <summary>
    ''' Created on first use by Tbl. Table and GetRowById both reach it through Tbl.
    ''' </summary>
    Private _tbl As ClientTableExamTest

    Public ReadOnly Property Tbl() As ClientTableExamTest
        Get
            If _tbl Is Nothing Then
                _tbl = New ClientTableExamTest
            End If
            Return _tbl
        End Get
    End Property

    Private m_lTeacherId As Int32
    Private m_iTestLevel As ExamLevel
    Private m_bModulesCombined As Boolean

#End Region

#Region " Key "
    Public Property Key() As ExamTestKey
        Get
            Return _examKey
        End Get
        Set(ByVal value As ExamTestKey)
            ' The comparison is made before the assignment, because afterwards _examKey already
            ' holds the new value and the check would always find them equal.
            Dim bDifferent As Boolean = Not _examKey.Equals(value)
            _examKey = value
            ' Only a real change of key drops the cached test, lists and current module; the
            ' getters then rebuild them for the new key. Setting an equal key keeps the caches.
            If bDifferent Then
                _test = Nothing
                _modules = Nothing
                _questions = Nothing
                _curMdl = Nothing
            End If
        End Set
    End Property

    Public ReadOnly Property TestId() As Guid
        Get
            Return Key.TestId
        End Get
    End Property

    Public ReadOnly Property TestVerVal() As Int32
        Get
            Return Key.TestVerVal
        End Get
    End Property

    Public ReadOnly Property StudentId() As Int32
        Get
            Return Key.StudentId
        End Get
    End Property

    Public ReadOnly Property Student() As User
        Get
            Return CType(User.GetById(Me.StudentId), User)
        End Get
    End Property

#End Region

#Region " Test "

    Private _test As TestVer
    Public ReadOnly Property Test() As TestVer
        Get
            If _test Is Nothing Then
                ' Looked up once from the test part of the key and kept until Key changes.
                _test = CType(TestVer.All.Find(Key.TestKey), TestVer)
            End If
            Return _test
        End Get
    End Property

    Public ReadOnly Property NumberOfModules() As Integer
        Get
            Return Modules.Count
        End Get
    End Property

    Public ReadOnly Property NumberOfQuestions() As Integer
        Get
            Return Questions.Count
        End Get
    End Property

#End Region

#Region " User Controlled Variables "

    Public Property TeacherId() As Int32
        Get
            Return m_lTeacherId
        End Get
        Set(ByVal value As Int32)
            m_lTeacherId = value
            DoAutoSave()
        End Set
    End Property

    Public Property TestLevel() As ExamLevel
        Get
            Return m_iTestLevel
        End Get
        Set(ByVal value As ExamLevel)
            m_iTestLevel = value
            DoAutoSave()
        End Set
    End Property

    Public ReadOnly Property Goal() As Decimal
        Get
            ' Picks the student's assigned goal for the current level. Any level outside these
            ' three matches no case, so the getter returns Decimal's default of 0.
            Select Case TestLevel
                Case ExamLevel.OpenBook
                    Return Student.AssignedTest.OpenBookGoal
                Case ExamLevel.MidTerm
                    Return Student.AssignedTest.MidTermGoal
                Case ExamLevel.Finals
                    Return Student.AssignedTest.FinalsGoal
            End Select
        End Get
    End Property

    Public ReadOnly Property Answered() As Integer
        Get
            Dim i As Integer = 0
            Dim q As ExamQuestion
            For Each q In Questions
                If q.Answered Then i += 1
            Next
            Return i
        End Get
    End Property

    Public ReadOnly Property Correct() As Integer
        Get
            Dim i As Integer = 0
            Dim q As ExamQuestion
            For Each q In Questions
                If q.CorrectAnswer Then i += 1
            Next
            Return i
        End Get
    End Property

    ''' <summary>
    ''' Gives correct over answered. For example, 3 correct out of 4 answered gives "3 of 4".
    ''' </summary>
    Public ReadOnly Property AnsweredText() As String
        Get
            Return Correct.ToString & " of " & Answered.ToString
        End Get
    End Property

    ''' <summary>
    ''' Gives answered over the question count. For example, 4 answered out of 10 gives "4 of 10".
    ''' </summary>
    Public ReadOnly Property CorrectText() As String
        Get
            Return Answered.ToString & " of " & NumberOfQuestions.ToString
        End Get
    End Property

    Public ReadOnly Property StatusText() As String
        Get
            ' Joins the two texts above. With 3 correct, 4 answered and 10 questions it reads "Got
            ' 3 of 4 out of 4 of 10 asked".
            Return "Got " & AnsweredText & " out of " & CorrectText & " asked"
        End Get
    End Property

    Public ReadOnly Property Score() As Decimal
        Get
            ' Returns 0 when nothing is answered, so the division below never divides by zero.
            If Answered = 0 Then Return 0
            ' Divides weighted points by the answered count. With 4 answered, 3 correct and 1
            ' point each: 3 / 4 * 100 = 75.
            Return Points / Answered * 100
        End Get
    End Property

    Public ReadOnly Property ScoreText() As String
        Get
            ' The "##0.0" format always shows one decimal, so 75 becomes "75.0%".
            Return Score.ToString("##0.0") & "%"
        End Get
    End Property

    Public ReadOnly Property Points() As Decimal
        Get
            Dim d As Decimal = 0
            Dim q As ExamQuestion
            For Each q In Questions
                ' Only answered and correct questions add their Points. VB's And evaluates both
                ' sides here.
                If q.Answered And q.CorrectAnswer Then
                    d += q.Points
                End If
            Next
            Return d
        End Get
    End Property

    Public ReadOnly Property IsPassed() As Boolean
        Get
            ' Compares the percentage from Score with the goal for the current level.
            Return Score >= Goal
        End Get
    End Property

    Public Property ModulesCombined() As Boolean
        Get
            Return m_bModulesCombined
        End Get
        Set(ByVal value As Boolean)
            m_bModulesCombined = value
            DoAutoSave()
        End Set
    End Property

    Public ReadOnly Property Completed() As Boolean
        Get
            ' With no questions, 0 >= 0 holds, so an empty exam counts as completed.
            Return Answered >= NumberOfQuestions
        End Get
    End Property

#End Region

#Region " Modules List "

    Private _modules As ExamModuleList
    Public ReadOnly Property Modules() As ExamModuleList
        Get
            If _modules Is Nothing Then
                ' The list is given this exam and loads the module records for its key when it is
                ' built.
                _modules = New ExamModuleList(Me)
            End If
            Return _modules
        End Get
    End Property

#End Region

#Region " Questions List "

    Private _questions As ExamQuestionList
    Public ReadOnly Property Questions() As ExamQuestionList
        Get
            If _questions Is Nothing Then
                ' Built from the key as it is at first access. A later change of Key clears this
                ' cache so the list is rebuilt for the new key.
                _questions = New ExamQuestionList(Key)
            End If
            Return _questions
        End Get
    End Property

#End Region

#Region " Current Question "

    Public ReadOnly Property CurrentExamQuestion() As ExamQuestion
        Get
            Return Questions.Current
        End Get
    End Property

    Private _curMdl As ModuleVer
    Public ReadOnly Property CurrentModule() As ModuleVer
        Get
            ' Follows the question list's cursor. With no current question, the last cached module
            ' is returned unchanged, or Nothing if none was cached.
            Dim mq As ExamQuestion = CurrentExamQuestion
            If Not (mq Is Nothing) Then
                If _curMdl Is Nothing Then
                    _curMdl = ModuleVer.All.FindByKey(mq.Key.ExamModuleKey.ModuleKey)
                ElseIf Not (mq.Key.ExamModuleKey.ModuleKey.Equals(_curMdl.Key)) Then
                    _curMdl = ModuleVer.All.FindByKey(mq.Key.ExamModuleKey.ModuleKey)
                End If
            End If
            Return _curMdl
        End Get
    End Property

    Public ReadOnly Property CurrentExamModule() As ExamModule
        Get
            If Not (Modules Is Nothing) And Not (CurrentModule Is Nothing) Then
                ' Maps the current module definition to this exam's module record; the result is
                ' Nothing if the list has no record for that key.
                Return Modules.GetExamModule(CurrentModule.Key)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public ReadOnly Property CurrentQuestion() As Question
        Get
            If Not (CurrentModule Is Nothing) And Not (CurrentExamQuestion Is Nothing) Then
                ' QuestionNum is used as a zero-based index into the module's question collection;
                ' an index at or past its count returns Nothing instead of indexing out of range.
                If CurrentExamQuestion.QuestionNum >= CurrentModule.Questions.Count Then Return Nothing
                Return CurrentModule.Questions(CurrentExamQuestion.QuestionNum)
            Else
                Return Nothing
            End If
        End Get
    End Property

#End Region

    Public ReadOnly Property Remaining() As Integer
        Get
            Return NumberOfQuestions - Answered
        End Get
    End Property

#Region " Exam Creation "

    ''' <summary>
    ''' Loads an existing attempt through the key-based constructor, which fills the table and loads
    ''' the row for that key.
    ''' </summary>
    Public Shared Function GetExam(ByVal key As ExamTestKey) As ExamTest
        Return New ExamTest(key)
    End Function
    Protected Shared Function NewExam(ByVal studentId As Integer, ByVal key As TestVerKey) As Object
        ' Rejects a missing or empty test key before any record is read or deleted.
        If key Is Nothing Then Throw New ArgumentNullException("key", "NewExam")
        If key.IsEmpty Then Throw New ArgumentException("Is Empty", "Key")

        Dim ret As ExamTest
        Dim oldExam As ExamTest

        ' Looks up any earlier attempt by this student on the same test version.
        oldExam = GetExam(New ExamTestKey(key, New IdKey("StudentId", studentId)))

        ' A non-empty key after loading is taken to mean a record exists; it is deleted with its
        ' module and question records before a new row is inserted for the same key.
        If Not oldExam.Key.IsEmpty Then
            oldExam.Delete()
        End If

        ' The student and test constructor inserts the new row straight away.
        ret = New ExamTest(studentId, key)

        Return ret
    End Function

    Public Shared Function InitializeExam(ByVal asgn As AssignTest) As ExamTest
        ' The assignment's Id is what is passed as the student id for the new exam.
        Dim e As ExamTest = CType(NewExam(asgn.Id, asgn.TestKey), ExamTest)
        Return InitializeExam(e, asgn)
    End Function

    Public Shared Function InitializeExam(ByVal exam As ExamTest, ByVal asgn As AssignTest) As ExamTest
        Dim e As ExamTest = exam
        Dim m As ExamModule
        Dim i As Integer, k As Integer
        Dim mdl As ModuleVer
        Dim q2 As Integer, q3 As Integer
        Dim qArr() As ExamQuestionKey
        Dim qTmp As ExamQuestionKey
        Dim qCtr As Integer

        ' Turns off autosave so the deletes and the three setters below do not each write; the
        ' single Save after them persists the settings.
        e.AutoSave = False

        'Get rid of old one, if any
        e.Questions.DeleteAll()
        e.Modules.DeleteAll()
        e.AutoSave = False
        e.TeacherId = asgn.TeacherId
        e.TestLevel = asgn.Level
        e.ModulesCombined = asgn.CombineModules
        e.Save()


        ' From here on, each module record, question add and answer writes through autosave.
        e.AutoSave = True

        Dim t As New TestVer(asgn.TestKey)

        Dim mk As ExamModuleKey
        For Each mdl In t.Modules
            ' Each module record copies its rotation flag from the test definition and is saved
            ' once, with autosave off around the assignment.
            m = e.Modules.Add(mdl.Key)
            m.AutoSave = False
            m.QuestionsRotate = mdl.QuestionsRotate
            m.Save()
            m.AutoSave = True
        Next

        ' q2 marks the start of the slice being shuffled and q3 its end (exclusive); at first the
        ' slice is the whole test.
        i = 0 : q2 = 0 : q3 = t.NumberOfQuestions
        ' VB's ReDim takes an upper bound, so the array holds q3 + 1 slots; only indices 0 to q3 -
        ' 1 are filled and added below.
        ReDim qArr(q3)

        i = 0
        ' Keys are laid out in module order with QuestionNum restarting at 0 for each module. For
        ' modules A with 2 questions and B with 3 this gives A0, A1, B0, B1, B2.
        For Each mdl In t.Modules
            qCtr = 0
            mk = New ExamModuleKey(e.Key, mdl.Key)
            For Each q As Question In mdl.Questions
                qArr(i) = New ExamQuestionKey(mk, New IdKey("QuestionNum", qCtr))
                i += 1 : qCtr += 1
            Next
        Next
        If e.ModulesCombined Then
            ' Swaps each slot with a random slot from itself to the end of the array, which
            ' shuffles every question of the test together.
            For i = q2 To q3 - 1
                Randomize()
                ' Rnd returns a value in [0, 1), so k falls between i and q3 - 1. For example, i =
                ' 2 and q3 = 5 give k in 2 to 4.
                k = CInt(Int((q3 - i) * Rnd() + i))
                qTmp = qArr(i)
                qArr(i) = qArr(k)
                qArr(k) = qTmp
            Next
        Else
            For Each mdl In t.Modules
                ' Each module owns the slice [q2, q3). In the A and B example, A covers 0 to 1 and
                ' B covers 2 to 4, and only modules with QuestionsRotate set are shuffled within
                ' their own slice.
                q3 = q2 + mdl.NumberOfQuestions
                If mdl.QuestionsRotate Then
                    For i = q2 To q3 - 1
                        Randomize()
                        k = CInt(Int((q3 - i) * Rnd() + i))
                        qTmp = qArr(i)
                        qArr(i) = qArr(k)
                        qArr(k) = qTmp
                    Next
                End If
                ' Moves the slice start past this module whether or not it was shuffled. After the
                ' loop q3 is the sum of the module question counts.
                q2 = q3
            Next
        End If

        ' Puts the cursor back on the first slot before the questions are added.
        e.Questions.ResetCurrent()
        For i = 0 To q3 - 1
            Dim eq As ExamQuestionKey = qArr(i)
            ' The array index becomes each question's stored position, so the shuffled order is
            ' what gets persisted.
            e.Questions.Add(eq, i)
        Next

        Return e
    End Function

#End Region


#Region " Constructor "

    Private Sub New()

        ' Set Key to something empty
    End Sub

    ''' <summary>
    ''' Clones the key so later changes to the caller's key object do not reach this exam.
    ''' </summary>
    Private Sub New(ByVal examTestId As ExamTestKey)
        ' Set Key to something empty

        ' Switch to key they have selected.
        _examKey = CType(examTestId.Clone, ExamTestKey)
        ' The table's key is set before Fill, and Load runs after Fill.
        Me.Table.Key = _examKey

        ' Load the object from the database
        Table.Fill()
        Load()
    End Sub

    Private Sub New(ByVal studentId As Integer, ByVal testId As TestVerKey)
        ' Use the key they have selected.
        _examKey = New ExamTestKey(testId, New IdKey("StudentId", studentId))

        ' Insert us into the database
        Insert()
    End Sub

#End Region

#Region " Table Items "

    Protected Overrides ReadOnly Property CurrentRow() As DataRow
        Get
            ' Find ourselves in the datatable...
            Return GetRowById()
        End Get
    End Property

    Friend Overrides Sub GetDataRowFromProperties(ByVal row As DataRow)
        ' Copies the key parts and settings into the typed row; TestLevel is stored as a Short.
        Dim r As ClientDbExamTest._TableRow = CType(row, ClientDbExamTest._TableRow)
        r.TestId = Me.TestId
        r.TestVer = TestVerVal
        r.StudentId = StudentId
        r.TeacherId = m_lTeacherId
        r.TestLevel = CShort(m_iTestLevel)
        r.IsModulesCombined = m_bModulesCombined
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As DataRow)
        Try
            Dim r As ClientDbExamTest._TableRow = CType(row, ClientDbExamTest._TableRow)
            ' Rebuilds the nested key from the row's test id, version number and student id.
            _examKey = New ExamTestKey(New TestVerKey(r.TestId, New Version(r.TestVer)), New IdKey("StudentId", r.StudentId))
            m_lTeacherId = r.TeacherId
            m_iTestLevel = CType(r.TestLevel, ExamLevel)
            m_bModulesCombined = r.IsModulesCombined

        Catch ex As Exception
            ' Any failure while reading the row is passed to ErrorHandler rather than thrown, so
            ' fields read before the failure keep their new values.
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try
    End Sub

    Protected Overrides Sub SetPropertiesToDefault()


        SetPropertiesToNull()
    End Sub

    Protected Overrides Sub SetPropertiesToNull()
        _examKey.Clear()

        ' The empty state uses teacher id 1, the open book level and separate modules.
        m_lTeacherId = 1
        m_iTestLevel = ExamLevel.OpenBook
        m_bModulesCombined = False

    End Sub

    Private Function GetRowById() As ClientDbExamTest._TableRow
        ' Returns Nothing for an empty key without searching the table.
        If Key.IsEmpty Then
            Return Nothing
        Else
            ' Finds the row by its three-part primary key: test id, test version and student id.
            Return Tbl.ExamTestDataSet._Table.FindByTestIdTestVerStudentId(TestId, TestVerVal, StudentId)
        End If
    End Function

    Protected Overrides ReadOnly Property Table() As Table
        Get
            Return Tbl
        End Get
    End Property

    Public Overrides Sub Delete()
        ' Module and question records are deleted before the exam's own row. The Modules and
        ' Questions getters create their lists if needed, so both deletes run.
        If Not (Modules Is Nothing) Then Modules.DeleteAll()
        If Not (Questions Is Nothing) Then Questions.DeleteAll()
        MyBase.Delete()
    End Sub

    Public Overrides Sub Save()
        MyBase.Save()




    End Sub

    Public Sub Retake()
        Retake(ExamLevel.OpenBook)
    End Sub

    Public Sub Retake(ByVal level As ExamLevel)
        ' The student's test is initialized first, then the level is set, which autosaves.
        Student.InitializeTest()
        TestLevel = level
    End Sub

    Public Sub RetakeLevel()
        Retake(TestLevel)
    End Sub

    Public Sub TakeNextLevel()
        ' The current level is read before InitializeTest runs.
        Dim l As ExamLevel = TestLevel
        Student.InitializeTest()
        ' The levels advance in a cycle: open book to mid-term, mid-term to finals, and finals
        ' back to open book.
        Select Case l
            Case ExamLevel.OpenBook
                TestLevel = ExamLevel.MidTerm
            Case ExamLevel.MidTerm
                TestLevel = ExamLevel.Finals
            Case ExamLevel.Finals
                TestLevel = ExamLevel.OpenBook
        End Select
    End Sub

#End Region

End Class


#Region " Exam Tracking classes "

''' <summary>
''' One question slot in an attempt, identified by exam, module and QuestionNum. It always belongs
''' to an ExamQuestionList, whose table it reads and writes.
''' </summary>
Public Class ExamQuestion
    Inherits StudyBuddyObject

#Region " Private Variables "

    Private _examQuestionKey As ExamQuestionKey

#End Region

#Region " Public Properties "

    Public ReadOnly Property Key() As ExamQuestionKey
        Get
            Return _examQuestionKey
        End Get
    End Property

    Public ReadOnly Property TestId() As Guid
        Get
            Return Key.TestId
        End Get
    End Property

    Public ReadOnly Property TestVerVal() As Int32
        Get
            Return Key.TestVerVal
        End Get
    End Property

    Public ReadOnly Property StudentId() As Int32
        Get
            Return Key.StudentId
        End Get
    End Property

    Public ReadOnly Property ModuleId() As Guid
        Get
            Return Key.ModuleId
        End Get
    End Property

    Public ReadOnly Property ModuleVerVal() As Int32
        Get
            Return Key.ModuleVerVal
        End Get
    End Property

    Private m_iOrder As Int16
    ''' <summary>
    ''' Order is the shuffled position assigned by InitializeExam and is stored as QuestionPos.
    ''' </summary>
    Public Property Order() As Int16
        Get
            Return m_iOrder
        End Get
        Set(ByVal Value As Int16)
            m_iOrder = Value
            DoAutoSave()
        End Set
    End Property

    Public ReadOnly Property QuestionNum() As Integer
        Get
            Return _examQuestionKey.QuestionNum
        End Get
    End Property

    Private m_bAnswered As Boolean = False
    ''' <summary>
    ''' There is no setter; the only way to mark a question answered is to assign CorrectAnswer.
    ''' </summary>
    Public ReadOnly Property Answered() As Boolean
        Get
            Return m_bAnswered
        End Get
    End Property

    Private m_bCorrectAnswer As Boolean
    Public Property CorrectAnswer() As Boolean
        Get
            Return m_bCorrectAnswer
        End Get
        Set(ByVal Value As Boolean)
            m_bCorrectAnswer = Value
            ' Assigning either True or False marks the question answered, so a wrong answer still
            ' counts toward Answered and Remaining.
            m_bAnswered = True
            DoAutoSave()
        End Set
    End Property

    Private _pts As Decimal
    Public Property Points() As Decimal
        Get
            Return _pts
        End Get
        Set(ByVal Value As Decimal)
            _pts = Value
            DoAutoSave()
        End Set
    End Property

#End Region

#Region " Parent "

    Private _list As ExamQuestionList
    Public ReadOnly Property List() As ExamQuestionList
        Get
            Return _list
        End Get
    End Property

    Public ReadOnly Property Tbl() As ClientTableExamQuestion
        Get
            Return List.ExamQuestionTable
        End Get
    End Property

#End Region

#Region " Table functionality "

#Region " Methods "

    Private Sub Init(ByVal list As ExamQuestionList)
        ' A question cannot exist without its list, because Tbl and CurrentRow reach the table
        ' through it.
        If list Is Nothing Then Throw New ArgumentNullException("list", "Can't create ax ExamQuestion outside of an ExamQuestionList")
        _list = list
    End Sub

#End Region

#Region " Constructors "

    Friend Sub New(ByVal list As ExamQuestionList)
        Init(list)
    End Sub

    Friend Sub New(ByVal key As ExamQuestionKey, ByVal list As ExamQuestionList, ByVal _order As Int16)
        Init(list)

        ' Switch to key they have selected.
        _examQuestionKey = key
        ' The order is set on the field directly, so building the question does not trigger an
        ' autosave.
        m_iOrder = _order

    End Sub

#End Region

#Region " DataBase Abstraction "

    Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
        Get
            ' An empty key has no row to look up, so Nothing is returned.
            If _examQuestionKey.IsEmpty Then
                Return Nothing
            Else
                ' The row is found by the six-part key of test, version, student, module, module
                ' version and question number.
                Return Tbl.ExamQuestionDataSet._Table.FindByTestIdTestVerStudentIdModuleIdModuleVerQuestionNum( _
                    TestId, TestVerVal, StudentId, ModuleId, ModuleVerVal, QuestionNum)
            End If
        End Get
    End Property

    Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
        Dim r As ClientDbExamQuestion._TableRow = CType(row, ClientDbExamQuestion._TableRow)
        r.TestId = TestId
        r.TestVer = TestVerVal
        r.StudentId = StudentId
        r.ModuleId = ModuleId
        r.ModuleVer = ModuleVerVal
        r.QuestionNum = QuestionNum
        r.QuestionPos = m_iOrder
        r.IsAnswered = m_bAnswered
        r.IsCorrectAnswer = m_bCorrectAnswer
        r.Points = _pts
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
        Dim r As ClientDbExamQuestion._TableRow = CType(row, ClientDbExamQuestion._TableRow)
        ' Rebuilds the nested key from the inside out: student id, test key, exam key, module key,
        ' exam module key, then question number.
        Dim sid As New IdKey("StudentId", r.StudentId)
        Dim t As TestVerKey = New TestVerKey(r.TestId, New Version(r.TestVer))
        Dim e As New ExamTestKey(t, sid)
        Dim m As New ModuleVerKey(r.ModuleId, New Version(r.ModuleVer))
        Dim em As New ExamModuleKey(e, m)

        _examQuestionKey = New ExamQuestionKey(em, New IdKey("QuestionNum", r.QuestionNum))
        m_bAnswered = r.IsAnswered
        m_bCorrectAnswer = r.IsCorrectAnswer
        m_iOrder = r.QuestionPos
        _pts = r.Points
    End Sub


    ''' <summary>
    ''' Clears only the answer state and points; the key and order stay as they are.
    ''' </summary>
    Protected Overrides Sub SetPropertiesToNull()


        m_bAnswered = False
        m_bCorrectAnswer = False
        _pts = 0
    End Sub

    Protected Overrides ReadOnly Property Table() As StudyBuddy.DataAccess.Table
        Get
            Return Tbl
        End Get
    End Property

#End Region

#End Region

End Class

''' <summary>
''' The question records of one exam, with a cursor (curIndex) that points at the question currently
''' being asked.
''' </summary>
Public Class ExamQuestionList
    Inherits StudyBuddyDbList

#Region " Constructors "

    Public Sub New(ByVal examTestId As ExamTestKey)
        ' The table is built for the given exam key and loaded straight away.
        MyBase.New(New ClientTableExamQuestion(examTestId))
        Load()
    End Sub

#End Region

#Region " Current Level of Management "

    Friend ReadOnly Property ExamQuestionTable() As ClientTableExamQuestion
        Get
            ' Casts the base table back to its exam question type for key lookups.
            Return CType(Table, ClientTableExamQuestion)
        End Get
    End Property

#End Region


#Region " Provider Implementation "

    Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As System.Data.DataRow
        Dim q As ExamQuestion = CType(obj, ExamQuestion)
        ' Finds the row by the same six-part key that ExamQuestion.CurrentRow uses.
        Return ExamQuestionTable.ExamQuestionDataSet._Table.FindByTestIdTestVerStudentIdModuleIdModuleVerQuestionNum(q.TestId, q.TestVerVal, q.StudentId, q.ModuleId, q.ModuleVerVal, q.QuestionNum)
    End Function

    Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As System.Data.DataRow)
        Dim q As ExamQuestion = CType(obj, ExamQuestion)
        q.GetDataRowFromProperties(row)
    End Sub

    Protected Overrides Function GetObjectFromDataRow(ByVal row As System.Data.DataRow) As Object
        ' Each loaded row becomes a question that points back to this list, so its Tbl resolves.
        Dim q As ExamQuestion = New ExamQuestion(Me)
        q.SetPropertiesFromDataRow(row)
        Return q
    End Function

    Public Function GetQuestion(ByVal key As ExamQuestionKey) As Object
        ' The lookup is by the key's hash code, so it relies on ExamQuestionKey hashing equal keys
        ' to equal values.
        Dim q As ExamQuestion = CType(Find(key.GetHashCode), ExamQuestion)
        Return q
    End Function

#End Region

#Region " List functionality "

    Public Function Add(ByVal key As ExamQuestionKey, ByVal pos As Integer) As ExamQuestion
        ' The position is converted to Short, so a position above 32767 throws an
        ' OverflowException.
        Dim n As New ExamQuestion(key, Me, CType(pos, Short))
        MyBase.Add(n)
        Return n
    End Function

    Public Overrides Sub Load()
        ' After loading, the cursor is put on the first unanswered question so a resumed exam
        ' continues where it stopped.
        MyBase.Load()
        curIndex = 0
        MoveToFirstUnanswered()
    End Sub

    ''' <summary>
    ''' Index into the list for Current. It can run past the end, and Current then returns Nothing.
    ''' </summary>
    Dim curIndex As Integer = 0

    Public Sub ResetCurrent()
        curIndex = 0
    End Sub

    Public Sub MoveToFirstUnanswered()
        Dim i As Integer
        Dim q As ExamQuestion
        ' If every question is answered the loop ends with i equal to Count. With 3 answered
        ' questions curIndex becomes 3 and Current returns Nothing.
        For i = 0 To _objList.Count - 1
            q = CType(Item(i), ExamQuestion)
            If Not q.Answered Then
                Exit For
            End If
        Next
        curIndex = i
    End Sub

    Public Sub MoveToNext()
        ' No bounds check here; Current guards the index instead.
        curIndex += 1
    End Sub

    Public ReadOnly Property Current() As ExamQuestion
        Get
            Dim q As ExamQuestion = Nothing
            ' Any index outside 0 to Count - 1 gives Nothing rather than an exception.
            If curIndex >= 0 And curIndex < _objList.Count Then
                q = CType(_objList.Item(curIndex), ExamQuestion)
            End If
            Return q
        End Get

    End Property

#End Region

End Class

''' <summary>
''' One module within an attempt; it keeps only the rotation flag and works out its stats from the
''' owning exam's question list.
''' </summary>
Public Class ExamModule
    Inherits StudyBuddyObject

#Region " Private Variables "

    Private _examModuleKey As New ExamModuleKey()

#End Region

#Region " Public Properties "

    Public ReadOnly Property Key() As ExamModuleKey
        Get
            Return _examModuleKey
        End Get

    End Property

    Private _module As ModuleVer
    Public ReadOnly Property ModuleVer() As ModuleVer
        Get
            If _module Is Nothing Then
                ' Looked up once from the module part of the key and cached.
                _module = ModuleVer.All.FindByKey(Key.ModuleKey)
            End If
            Return _module
        End Get
    End Property

    Public ReadOnly Property ModuleId() As Guid
        Get
            Return Key.ModuleId
        End Get
    End Property

    Public ReadOnly Property ModuleVerVal() As Int32
        Get
            Return Key.ModuleVerVal
        End Get
    End Property

    Public ReadOnly Property StudentId() As Int32
        Get
            Return Key.StudentId
        End Get
    End Property

    Public ReadOnly Property Student() As User
        Get
            Return CType(User.GetById(Me.StudentId), User)
        End Get
    End Property

    Public ReadOnly Property TestId() As Guid
        Get
            Return Key.TestId
        End Get
    End Property

    Public ReadOnly Property TestVerVal() As Int32
        Get
            Return Key.TestVerVal
        End Get
    End Property

    Public ReadOnly Property NumberOfQuestions() As Integer
        Get
            ' Counts questions in the module definition, not the exam's question records.
            Return ModuleVer.Questions.Count
        End Get
    End Property

    Public ReadOnly Property Answered() As Integer
        Get
            Dim i As Integer = 0
            Dim q As ExamQuestion
            For Each q In _exam.Questions
                ' Only questions whose module key matches this module are counted. Each call scans
                ' the whole exam question list.
                If q.Key.ExamModuleKey.ModuleKey.Equals(Key.ModuleKey) Then
                    If q.Answered Then i += 1
                End If
            Next
            Return i
        End Get
    End Property

    Public ReadOnly Property Correct() As Integer
        Get
            Dim i As Integer = 0
            Dim q As ExamQuestion
            For Each q In _exam.Questions
                If q.Key.ExamModuleKey.ModuleKey.Equals(Key.ModuleKey) Then
                    If q.CorrectAnswer Then i += 1
                End If
            Next
            Return i
        End Get
    End Property

    Public ReadOnly Property Score() As Decimal
        Get
            ' Returns 0 when nothing in the module is answered, which avoids a division by zero;
            ' otherwise it uses the same formula as ExamTest.Score.
            If Answered = 0 Then Return 0
            Return Points / Answered * 100
        End Get
    End Property

    Public ReadOnly Property ScoreText() As String
        Get
            Return Score.ToString("##0.0") & "%"
        End Get
    End Property

    Public ReadOnly Property Points() As Decimal
        Get
            Dim d As Decimal = 0
            Dim q As ExamQuestion
            For Each q In _exam.Questions
                If q.Key.ExamModuleKey.ModuleKey.Equals(Key.ModuleKey) Then
                    If q.Answered And q.CorrectAnswer Then
                        d += q.Points
                    End If
                End If
            Next
            Return d
        End Get
    End Property

    Private m_bQuestionsRotate As Boolean
    Public Property QuestionsRotate() As Boolean
        Get
            Return m_bQuestionsRotate
        End Get
        Set(ByVal Value As Boolean)
            m_bQuestionsRotate = Value
            DoAutoSave()
        End Set
    End Property

    Public ReadOnly Property Completed() As Boolean
        Get
            Return Answered >= NumberOfQuestions
        End Get
    End Property

    Public ReadOnly Property Remaining() As Integer
        Get
            Return NumberOfQuestions - Answered
        End Get
    End Property
    Public ReadOnly Property RemainingText() As String
        Get
            Return Remaining.ToString & " Left"
        End Get
    End Property

    Public ReadOnly Property StatusText() As String
        Get
            ' For example, a 75 percent score with 2 questions left reads "75.0% (2 Left)".
            Return ScoreText & " (" & RemainingText & ")"
        End Get
    End Property

    ''' <summary>
    ''' The owning exam; it supplies the question list for the stats, the module list and the key
    ''' prefix for loaded rows.
    ''' </summary>
    Private _exam As ExamTest
    Public ReadOnly Property List() As ExamModuleList
        Get
            Return _exam.Modules
        End Get
    End Property

    Public ReadOnly Property Tbl() As ClientTableExamModule
        Get
            Return List.ExamModuleTable
        End Get
    End Property

#End Region

#Region " Table functionality "

#Region " Methods "

    Private Sub Init(ByVal exam As ExamTest)
        _exam = exam
    End Sub

#End Region

#Region " Constructors "

    Friend Sub New(ByVal exam As ExamTest)
        ' Set Key to something empty

        Init(exam)

    End Sub

    Friend Sub New(ByVal moduleId As ModuleVerKey, ByVal exam As ExamTest)
        ' Create an empty item of the correct type

        Init(exam)
        ' Sets the defaults first, so a new module rotates its questions unless told otherwise.
        SetPropertiesToNull()

        ' Switch to key they have selected.
        _examModuleKey = New ExamModuleKey(exam.Key, moduleId)


    End Sub

#End Region

#Region " DataBase Abstraction "

    Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
        Get
            If _examModuleKey.IsEmpty Then
                Return Nothing
            Else
                Return Tbl.ExamModuleDataSet._Table.FindByTestIdTestVerStudentIdModuleIdModuleVer( _
                 _examModuleKey.TestId, _examModuleKey.TestVerVal, _examModuleKey.StudentId, _examModuleKey.ModuleId, _examModuleKey.ModuleVerVal)
            End If
        End Get
    End Property

    Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
        Dim r As ClientDbExamModule._TableRow = CType(row, ClientDbExamModule._TableRow)
        r.TestId = _examModuleKey.TestId
        r.TestVer = _examModuleKey.TestVerVal
        r.StudentId = _examModuleKey.StudentId
        r.ModuleId = _examModuleKey.ModuleId
        r.ModuleVer = _examModuleKey.ModuleVerVal
        r.IsQuestionsRotate = m_bQuestionsRotate
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
        Dim r As ClientDbExamModule._TableRow = CType(row, ClientDbExamModule._TableRow)
        ' Only the module id and version come from the row; test and student come from the owning
        ' exam's key.
        _examModuleKey = New ExamModuleKey(_exam.Key, New ModuleVerKey(r.ModuleId, New Version(r.ModuleVer)))
        m_bQuestionsRotate = r.IsQuestionsRotate
    End Sub


    Protected Overrides Sub SetPropertiesToNull()
        ' The default for a new or cleared module is to rotate its questions.
        m_bQuestionsRotate = True
    End Sub

    Protected Overrides ReadOnly Property Table() As StudyBuddy.DataAccess.Table
        Get
            Return Tbl
        End Get
    End Property

#End Region

#End Region

End Class

''' <summary>
''' The module records of one exam, loaded from the table for its key.
''' </summary>
Public Class ExamModuleList
    Inherits StudyBuddyDbList
    Private _exam As ExamTest

#Region " Constructors "

    Public Sub New(ByVal exam As ExamTest)
        MyBase.New(New ClientTableExamModule(exam.Key))
        ' _exam is assigned before Load, since GetObjectFromDataRow passes it to every ExamModule
        ' it builds.
        _exam = exam
        Load()

    End Sub

#End Region

    Public Function Add(ByVal moduleId As ModuleVerKey) As ExamModule
        ' The new module takes its key from the owning exam plus the given module version key.
        Dim n As New ExamModule(moduleId, _exam)
        MyBase.Add(n)
        Return n
    End Function

#Region " Current Level of Management "

    Friend ReadOnly Property ExamModuleTable() As ClientTableExamModule
        Get
            Return CType(Table, ClientTableExamModule)
        End Get
    End Property

#End Region

#Region " Provider Implementation "

    Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As System.Data.DataRow
        Dim m As ExamModule = CType(obj, ExamModule)
        Return ExamModuleTable.ExamModuleDataSet._Table.FindByTestIdTestVerStudentIdModuleIdModuleVer( _
         m.TestId, m.TestVerVal, m.StudentId, m.ModuleId, m.ModuleVerVal)
    End Function

    Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As System.Data.DataRow)
        Dim m As ExamModule = CType(obj, ExamModule)
        m.GetDataRowFromProperties(row)
    End Sub

    Protected Overrides Function GetObjectFromDataRow(ByVal row As System.Data.DataRow) As Object
        Dim m As ExamModule = New ExamModule(_exam)
        m.SetPropertiesFromDataRow(row)
        Return m
    End Function

#End Region

    ''' <summary>
    ''' A linear search over the loaded modules. If no module matches, the loop ends and the
    ''' function returns Nothing.
    ''' </summary>
    Public Function GetExamModule(ByVal key As ModuleVerKey) As ExamModule
        Dim mdl As ExamModule
        For Each mdl In Me
            If mdl.Key.ModuleKey.Equals(key) Then
                Return mdl
            End If
        Next
    End Function

End Class

#End Region
