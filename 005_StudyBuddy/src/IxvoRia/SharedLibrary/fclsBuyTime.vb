' Shows the current questions per round and sleep minutes, and lists larger question counts with
' the total sleep time each would bring, up to the questions left in the test. The caller sets
' NumberToAsk, SleepTime and RemainingInTest before the form loads. Load copies the current values
' into NewNumberToAsk and NewSleepTime and fills the list. Clicking a row parses its text back
' into those two New properties. Both buttons only hide the form, so the caller reads the New
' properties afterwards.
Namespace IxvoRia.SharedLibrary
	Public Class fclsBuyTime

		Public Sub New()
			MyBase.New()

			'This call is required by the Windows Form Designer.
			InitializeComponent()

			'Add any initialization after the InitializeComponent() call

		End Sub

		''' <summary>
		''' Questions asked per round; it is also the step between listed rows.
		''' </summary>
		Dim m_iNumberToAsk As Integer
		Public Property NumberToAsk() As Integer
			Get
				Return Me.m_iNumberToAsk
			End Get
			Set(ByVal Value As Integer)
				Me.m_iNumberToAsk = Value
			End Set
		End Property

		''' <summary>
		''' Minutes slept per round; each listed time is a multiple of it.
		''' </summary>
		Dim m_iSleepFor As Integer
		Public Property SleepTime() As Integer
			Get
				Return Me.m_iSleepFor
			End Get
			Set(ByVal Value As Integer)
				Me.m_iSleepFor = Value
			End Set
		End Property

		Dim m_iRemainingInTest As Integer
		Public Property RemainingInTest() As Integer
			Get
				Return Me.m_iRemainingInTest
			End Get
			Set(ByVal Value As Integer)
				Me.m_iRemainingInTest = Value
			End Set
		End Property

		Dim m_iNewNumberToAsk As Integer
		Public Property NewNumberToAsk() As Integer
			Get
				Return Me.m_iNewNumberToAsk
			End Get
			Set(ByVal Value As Integer)
				Me.m_iNewNumberToAsk = Value
			End Set
		End Property

		Dim m_iNewSleepFor As Integer
		Public Property NewSleepTime() As Integer
			Get
				Return Me.m_iNewSleepFor
			End Get
			Set(ByVal Value As Integer)
				Me.m_iNewSleepFor = Value
			End Set
		End Property

		Private Sub fclsBuyTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
			Me.Text = "" + AppName + " - Buy Time"

			Me.Label1.Text = "This is the number of questions " + AppName + " will ask before going to sleep."
			Me.Label2.Text = "This is the amount of time " + AppName + " will sleep before asking the next set of questions."

			Me.lblQuestions.Text = Me.m_iNumberToAsk.ToString() + " questions"
			Me.lblSleep.Text = Me.m_iSleepFor.ToString() + " minute"
			' Only values above one get the plural, so 0 and 1 both read "minute".
			If Me.m_iSleepFor > 1 Then
				Me.lblSleep.Text += "s"
			End If

			' Until a row is clicked, the New values equal the current ones.
			Me.m_iNewNumberToAsk = Me.m_iNumberToAsk
			Me.m_iNewSleepFor = Me.m_iSleepFor
			Me.cmdRedisplay_Click()
		End Sub

		Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
			Me.Hide()
		End Sub

		Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
			Me.Hide()
		End Sub

		Private Sub cmdRedisplay_Click()
			Me.lboTimes.Items.Clear()
			' Rows start at twice the round size with two cycles of sleep. For example, 5 per
			' round, 10 minutes of sleep and 20 left give "10 questions - 20 minutes", "15
			' questions - 30 minutes" and "20 questions - 40 minutes".
			Dim hl_Cycles As Integer = 1
			For Questions As Integer = Me.m_iNumberToAsk * 2 To Me.m_iRemainingInTest Step Me.m_iNumberToAsk
				hl_Cycles += 1
				Dim iTotalMinutes As Integer = hl_Cycles * Me.m_iSleepFor
				If Not (Questions = Me.m_iRemainingInTest And iTotalMinutes Mod 60 = 0) Then ' filter out the "exactly the end of the test, and an even number of hours" scenarios.  We don't need the clutter...
					Me.lboTimes.Items.Add(Questions.ToString() + " questions - " + Me.HourMinute(iTotalMinutes))
				End If
			Next
		End Sub

		Private Function HourMinute(ByVal iTotalMinutes As Integer) As String
			Dim iMinutes As Integer = iTotalMinutes Mod 60
			' Whole hours. For example, 135 gives "2 hours, 15 minutes", and 0 gives an empty
			' string.
			Dim iHours As Integer = CInt(Int(iTotalMinutes / 60))
			Dim returnstring As String
			If iHours = 0 Then
				returnstring = ""
			ElseIf iHours = 1 Then
				returnstring = "1 hour"
			Else
				returnstring = CStr(iHours) & " hours"
			End If
			If iHours > 0 And iMinutes > 0 Then
				returnstring += ", "
			End If
			If iMinutes > 1 Then
				returnstring = returnstring & CStr(iMinutes) & " minutes"
			ElseIf iMinutes = 1 Then
				returnstring += "1 minute"
			End If

			HourMinute = returnstring
		End Function

		Private Sub lboTimes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboTimes.Click
			Try
				If Me.lboTimes.SelectedIndex > -1 Then
					Dim selecteditem As String = CStr(Me.lboTimes.SelectedItem)
					' Parsing depends on the row text of cmdRedisplay_Click and HourMinute: pieces(0) is the
					' question count, pieces(3) the hours (pieces(5) any minutes after them) or the minutes.
					Dim pieces() As String = selecteditem.Split(" "c)
					' For example, "10 questions - 2 hours, 15 minutes" yields 10 questions and
					' 2*60+15 = 135 minutes. A row that shows only minutes keeps pieces(3) as it
					' is.
					Me.m_iNewNumberToAsk = CInt(pieces(0))
					Me.m_iNewSleepFor = CInt(pieces(3))
					If pieces(4).StartsWith("hour") Then Me.m_iNewSleepFor *= 60
					If pieces.Length > 5 Then Me.m_iNewSleepFor += CInt(pieces(5))
				End If
			Catch err As Exception
				HandleError(err, "Error")
			End Try
		End Sub
	End Class
End Namespace
