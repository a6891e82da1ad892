''' <summary>
''' Keeps the answers of a question as a StudyBuddyList and counts them. LeaveOne removes the item
''' at index 1 until only the first remains, and it does nothing on an empty list. The count
''' properties walk every item and count the ones marked correct, the ones with non-empty Text, and
''' the ones with a non-empty Picture. Each loop casts its items to Answer, so only Answer objects
''' may be added.
''' </summary>
Public Class AnswerList
	Inherits StudyBuddyList

#Region "Constructor"
	Public Sub New()
		MyBase.New()
	End Sub
#End Region

    Public Sub LeaveOne()
        Do While Count > 1
            RemoveAt(1)
        Loop
    End Sub

    Public ReadOnly Property CorrectAnswerCount() As Integer
        Get
            Dim num AS Integer = 0
            For Each ans As Answer in Me
                if ans.CorrectAnswer then num +=1
            Next
            Return num
        End Get
    End Property

	Public ReadOnly Property NonBlankAnswerCount() As Integer
		Get
			Dim num As Integer = 0
			For Each ans as Answer In Me
				If ans.Text Is Nothing Then
				Else
					If ans.Text.Length > 0 Then num +=1
				End If
			Next
            Return num
		End Get
	End Property

    Public ReadOnly Property PictureCount() As Integer
        Get
            Dim num As Integer = 0
            For Each ans As Answer In Me
                If ans.Picture Is Nothing Then
                Else
                    If ans.Picture.Length > 0 Then num += 1
                End If
            Next
            Return num
        End Get
    End Property
End Class
