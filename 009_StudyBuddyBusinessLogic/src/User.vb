Imports System.Data
Imports SBDA = StudyBuddy.DataAccess

Public Class User
  Inherits StudyBuddyObject

  ''' <summary>
  ''' Stored in the SecurityCode column; only Teacher decides membership in the shared teachers
  ''' list.
  ''' </summary>
  Public Enum Security
	Teacher = 1
    Student = 2
    Developer = 3
    [Exit] = 4
  End Enum

  ''' <summary>
  ''' Succeeds when pwd equals the user's Password by ordinary string comparison; only a success
  ''' replaces the current user, so a failed attempt leaves any earlier login in place.
  ''' </summary>
  Public Shared Function Login(ByVal usr As User, ByVal pwd As String) As Boolean
    Dim res As Boolean = (pwd = usr.Password)

    If res Then
      curUser = usr
    End If

    Return res
  End Function

  Public Shared Sub Logout()
    curUser = Nothing
  End Sub

  ''' <summary>
  ''' Shared field, so one current user is seen by every caller in the process until Logout or
  ''' another successful Login.
  ''' </summary>
  Private Shared curUser As User
  Public Shared ReadOnly Property CurrentUser() As User
    Get
      Return curUser
    End Get
  End Property

  ''' <summary>
  ''' Id 1 is both the default teacher and the one user Delete refuses to remove.
  ''' </summary>
  Public Const DefaultTeacherId As Integer = 1
  Public Shared ReadOnly Property IsUserLoggedIn() As Boolean
    Get
      Return Not (curUser Is Nothing)
    End Get
  End Property

  Public Shared ReadOnly Property DefaultTeacher() As User
    Get
      Return User.All.GetById(DefaultTeacherId)
    End Get
  End Property

#Region " Data "

  Private Shared _tbl As SBDA.ClientTableUser
  ''' <summary>
  ''' Both lists are created together by LoadAll; _teachers is the subset of _all whose SecurityCode
  ''' is Teacher.
  ''' </summary>
  Private Shared _all, _teachers As UserList

  Public Shared ReadOnly Property Tbl() As SBDA.ClientTableUser
    Get
      If _tbl Is Nothing Then
        _tbl = New SBDA.ClientTableUser
      End If
      Return _tbl
    End Get
  End Property

  Private Shared Sub LoadAll()
    If _all Is Nothing Then
      _all = New UserList
      _teachers = New UserList
      Dim row As SBDA.ClientDbUsers._TableRow
      Dim usr As User

      ' Each User constructor reloads its row by id, and teacher membership is taken from the
      ' SecurityCode read at this point.
      For Each row In Tbl.UserDataSet._Table
        usr = New User(row.UserId)
        _all.Add(usr)
        If usr.IsTeacher Then
          _teachers.Add(usr)
        End If
      Next
    End If
  End Sub

  Public Shared ReadOnly Property All() As UserList
    Get
      LoadAll()
      Return _all
    End Get
  End Property

  Public Shared ReadOnly Property Teachers() As UserList
    Get
      LoadAll()
      Return _teachers
    End Get
  End Property

  Public Shared Function GetById(ByVal id As Integer)
    Return All.GetById(id)
  End Function

#End Region

#Region " Properties "

  ''' <summary>
  ''' Starts at -1, the same value SetPropertiesToNull and SetPropertiesToDefault assign.
  ''' </summary>
  Private m_lUserId As Integer = -1
  ''' <summary>
  ''' Unlike the other setters this one does not auto-save; changing it moves CurrentRow to a
  ''' different row.
  ''' </summary>
  Public Property Id() As Integer
    Get
      Return m_lUserId
    End Get
    Set(ByVal Value As Integer)
      m_lUserId = Value
    End Set
  End Property

  Private m_sUserName As String
  Public Property UserName() As String
    Get
      Return m_sUserName
    End Get
    Set(ByVal Value As String)
      m_sUserName = Value
      DoAutoSave()
    End Set
  End Property

  Private m_sPassword As String
  Public Property Password() As String
    Get
      Return m_sPassword
    End Get
    Set(ByVal Value As String)
      m_sPassword = Value
      DoAutoSave()
    End Set
  End Property

  Private m_lSecurityCode As Security
  Public Property SecurityCode() As Security
    Get
      Return m_lSecurityCode
    End Get
    Set(ByVal Value As Security)
      m_lSecurityCode = Value
      DoAutoSave()
      ' The teachers list is only adjusted once LoadAll has built it; before that, LoadAll
      ' classifies the user from the saved SecurityCode. The Contains checks keep it free of
      ' duplicates, e.g. setting Teacher twice adds once and switching a Teacher to Student
      ' removes it.
      If Not (_teachers Is Nothing) Then
        If Value = Security.Teacher Then
          If Not _teachers.Contains(Me) Then
            _teachers.Add(Me)
          End If
        ElseIf _teachers.Contains(Me) Then
          _teachers.Remove(Me)
        End If
      End If
    End Set
  End Property

  Private m_sHintQuestion As String
  Public Property HintQuestion() As String
    Get
      Return m_sHintQuestion
    End Get
    Set(ByVal Value As String)
      m_sHintQuestion = Value
      DoAutoSave()
    End Set
  End Property

  Private m_sHintAnswer As String
  Public Property HintAnswer() As String
    Get
      Return m_sHintAnswer
    End Get
    Set(ByVal Value As String)
      m_sHintAnswer = Value
      DoAutoSave()
    End Set
  End Property

  Private m_sFirstName As String
  Public Property FirstName() As String
    Get
      Return m_sFirstName
    End Get
    Set(ByVal Value As String)
      m_sFirstName = Value
      DoAutoSave()
    End Set
  End Property

  Private m_sMiddleName As String
  Public Property MiddleName() As String
    Get
      Return m_sMiddleName
    End Get
    Set(ByVal Value As String)
      m_sMiddleName = Value
      DoAutoSave()
    End Set
  End Property

  Private m_sLastName As String
  Public Property LastName() As String
    Get
      Return m_sLastName
    End Get
    Set(ByVal Value As String)
      m_sLastName = Value
      DoAutoSave()
    End Set
  End Property

  Private m_sAddress1 As String
  Public Property Address1() As String
    Get
      Return m_sAddress1
    End Get
    Set(ByVal Value As String)
      m_sAddress1 = Value
      DoAutoSave()
    End Set
  End Property

  Private m_sAddress2 As String
  Public Property Address2() As String
    Get
      Return m_sAddress2
    End Get
    Set(ByVal Value As String)
      m_sAddress2 = Value
      DoAutoSave()
    End Set
  End Property

  Private m_sCity As String
  Public Property City() As String
    Get
      Return m_sCity
    End Get
    Set(ByVal Value As String)
      m_sCity = Value
      DoAutoSave()
    End Set
  End Property

  Private m_lStateId As Integer
  Public Property StateId() As Integer
    Get
      Return m_lStateId
    End Get
    Set(ByVal Value As Integer)
      m_lStateId = Value
      DoAutoSave()
    End Set
  End Property

  Private m_sZip As String
  Public Property Zip() As String
    Get
      Return m_sZip
    End Get
    Set(ByVal Value As String)
      m_sZip = Value
      DoAutoSave()
    End Set
  End Property

  Private m_sEmail As String
  Public Property EMail() As String
    Get
      Return m_sEmail
    End Get
    Set(ByVal Value As String)
      m_sEmail = Value
      DoAutoSave()
    End Set
  End Property

  Public ReadOnly Property IsTeacher() As Boolean
    Get
      Return SecurityCode = Security.Teacher
    End Get
  End Property

  ''' <summary>
  ''' Middle name is left out; with both names empty the result is a single space.
  ''' </summary>
  Public ReadOnly Property FullName() As String
    Get
      Return m_sFirstName & " " & m_sLastName
    End Get
  End Property

  Public ReadOnly Property LastFirst() As String
    Get
      ' With the default names this gives "Last Name, First Name".
      Return m_sLastName & ", " & m_sFirstName
    End Get
  End Property

  ''' <summary>
  ''' Reading this triggers LoadAll if the cache is not built yet.
  ''' </summary>
  Public Shared ReadOnly Property TeacherCount() As Integer
    Get
      Return User.Teachers.Count
    End Get
  End Property
#End Region

#Region " Tests "

  ' A test assigned to this student
  Private _assigned As AssignTest
  Public ReadOnly Property AssignedTest() As AssignTest
    Get
      ' Cached after the first lookup that finds something; while GetAssignment returns Nothing
      ' the lookup is repeated on each read.
      If _assigned Is Nothing Then
        _assigned = AssignTest.GetAssignment(Id)
      End If
      Return _assigned
    End Get
  End Property

  Public ReadOnly Property IsTestAssigned() As Boolean
    Get
      ' An assignment object can exist yet report no test, so both Nothing and its own flag are
      ' checked.
      If AssignedTest Is Nothing Then Return False
      Return AssignedTest.IsTestAssigned
    End Get
  End Property

  Public ReadOnly Property IsExamInProgress() As Boolean
    Get
      ' AndAlso stops before AssignedTest.IsExamInProgress when no test is assigned.
      Return IsTestAssigned AndAlso AssignedTest.IsExamInProgress
    End Get
  End Property

  ' Assigns a test to this student.  This overload used
  ' to pass a Test; Test must be properly set up by the
  ' caller
  Public Sub Assign(ByVal test As TestVer, ByVal teacher As User)
    Assign(test.Key, teacher)
  End Sub

  ' Assigns a test to this student.  This overload used
  ' to pass a TestVerKey
  Public Sub Assign(ByVal key As SBDA.TestVerKey, ByVal teacher As User)
    ' The key is checked before Unassign, so a null key leaves any current assignment untouched;
    ' the old assignment is then deleted so a student holds at most one at a time.
    If key Is Nothing Then Throw New ArgumentNullException("key", "Can't assign a null key")
    Unassign()
    _assigned = AssignTest.NewAssignment(Id, key, teacher.Id)
  End Sub

  ' This student will no longer have a test assigned
  Public Sub Unassign()
    ' The cached reference is cleared even when nothing was deleted, so the next AssignedTest read
    ' queries again.
    If IsTestAssigned Then
      AssignedTest.Delete()
    End If
    _assigned = Nothing
  End Sub

  ' This student can take the exam
  Public Sub InitializeTest()
    ' Only an assigned test can be initialized; otherwise InvalidOperationException is raised.
    If Not IsTestAssigned Then Throw New InvalidOperationException( _
      "Attempt to initialize an exam when none is assigned.")

    AssignedTest.InitializeTest()
  End Sub

#End Region

#Region " Constructors "

  Public Shared Function GetUser(ByVal id As Integer)
    Return All.GetById(id)
  End Function

  ' Create a new user
  Public Shared Function NewUser(ByVal sUserName As String) As User
    ' The constructor has already called Insert; adding to All also forces LoadAll on first use.
    ' New users start as Student, so the Teachers branch runs only if their security code differs
    ' by this point.
    Dim res As New User(sUserName)
    All.Add(res)
    If res.IsTeacher Then
      Teachers.Add(res)
    End If
    Return res
  End Function

  'Construct an object that isn't in the database yet
  Private Sub New(ByVal sUserName As String)
    ' Order matters: defaults first, then the user name, then Insert, so Insert sees the defaults
    ' together with this name.
    SetPropertiesToDefault()
    m_sUserName = sUserName
    Insert()
  End Sub

  'Construct an object that is in the database
  Private Sub New(ByVal userId As Integer)
    m_lUserId = userId
    Load()
  End Sub

  Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
    Get
      Return GetRowById(m_lUserId)
    End Get
  End Property

  ''' <summary>
  ''' Writes every field, UserId included, so the row mirrors the object's current values.
  ''' </summary>
  Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
	Dim urow As SBDA.ClientDbUsers._TableRow = row
    urow.UserId = m_lUserId
	urow.UserName = m_sUserName
	urow.UserPassword = m_sPassword
    urow.SecurityCode = m_lSecurityCode
	urow.HintQuestion = m_sHintQuestion
	urow.HintAnswer = m_sHintAnswer
    urow.FirstName = m_sFirstName
    urow.MiddleName = m_sMiddleName
    urow.LastName = m_sLastName
    urow.Address1 = m_sAddress1
    urow.Address2 = m_sAddress2
    urow.City = m_sCity
    urow.StateId = m_lStateId
    urow.Zip = m_sZip
    urow.EMail = m_sEmail
  End Sub

  Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
	Dim urow As SBDA.ClientDbUsers._TableRow = row
	m_lUserId = urow.UserId
	m_sUserName = urow.UserName
	m_sPassword = urow.UserPassword

	m_lSecurityCode = urow.SecurityCode
    ' The remaining columns go through GetCol with "" or 0 as the third argument, while the four
    ' above are read directly from the typed row.
    m_sHintQuestion = GetCol(urow, "HintQuestion", "")
    m_sHintAnswer = GetCol(urow, "HintAnswer", "")
    m_sFirstName = GetCol(urow, "FirstName", "")
    m_sMiddleName = GetCol(urow, "MiddleName", "")
    m_sLastName = GetCol(urow, "LastName", "")
    m_sAddress1 = GetCol(urow, "Address1", "")
    m_sAddress2 = GetCol(urow, "Address2", "")
    m_sCity = GetCol(urow, "City", "")
    m_lStateId = GetCol(urow, "StateId", 0)
    m_sZip = GetCol(urow, "Zip", "")
    m_sEmail = GetCol(urow, "EMail", "")
  End Sub

  ''' <summary>
  ''' Starts from the cleared state and overrides a few fields, so MiddleName, the addresses, City
  ''' and EMail stay "" and StateId stays 1.
  ''' </summary>
  Protected Overrides Sub SetPropertiesToDefault()
	SetPropertiesToNull()

	m_lUserId = -1
	m_sFirstName = "First Name"
	m_sLastName = "Last Name"
	m_sZip = "99999"
	m_sPassword = "Password"
	m_lSecurityCode = Security.Student

    m_sHintQuestion = "Type a question for a password here..."
    m_sHintAnswer = "...and the answer here."
  End Sub

  Protected Overrides Sub SetPropertiesToNull()
	' Security resets to Student rather than 0, which matches no Security member.
	m_lUserId = -1
	m_sUserName = ""
	m_sPassword = ""
    m_lSecurityCode = Security.Student

    m_sHintQuestion = ""
    m_sHintAnswer = ""

    m_sFirstName = ""
    m_sMiddleName = ""
    m_sLastName = ""

    m_sAddress1 = ""
    m_sAddress2 = ""
    m_sCity = ""
    m_lStateId = 1
    m_sZip = ""
    m_sEmail = ""
  End Sub

  Private Overloads Function GetRowById(ByVal userId As Integer) As SBDA.ClientDbUsers._TableRow
    Return Tbl.UserDataSet._Table.FindByUserId(userId)
  End Function

  Protected Overrides ReadOnly Property Table() As StudyBuddy.DataAccess.Table
    Get
      Return Tbl
    End Get
  End Property
#End Region

#Region " Delete "

  ''' <summary>
  ''' Order: refuse Id 1 (DefaultTeacherId), drop any test assignment, delete through the base
  ''' class, then remove the object from All and, if present, Teachers; both reads load the caches
  ''' if needed.
  ''' </summary>
  Public Overrides Sub Delete()
    If Id = 1 Then Throw New InvalidOperationException( _
      "Can't delete the default User")

    Unassign()

    MyBase.Delete()
    All.Remove(Me)

    If Teachers.Contains(Me) Then
      Teachers.Remove(Me)
    End If

  End Sub

  ''' <summary>
  ''' Returns UserName, so displaying a User through ToString shows that name.
  ''' </summary>
  Public Overrides Function ToString() As String
    Return UserName
  End Function
#End Region
End Class
