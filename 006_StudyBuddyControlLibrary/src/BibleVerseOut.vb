''' <summary>
''' The student picks the book, chapter and verse of the verse the question quotes; all three must
''' match the answer's.
''' </summary>
Public Class BibleVerseOut
    Inherits AnswerControlOut

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Overrides Sub ClearAnswers()
        cboBook.SelectedIndex = -1
        nudChapter.Value = 0
        nudVerse.Value = 0
    End Sub

    Public Overrides Sub DisplayAnswers()
        If cboBook.Items.Count = 0 Then
            For Each b As Book In Book.All
                cboBook.Items.Add(b)
            Next
        End If
        ClearAnswers()
    End Sub

    Private Sub Verse_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cboBook.SelectedIndexChanged, nudChapter.ValueChanged, nudVerse.ValueChanged
        NoAnswer = cboBook.SelectedIndex < 0 Or nudChapter.Value = 0 Or nudVerse.Value = 0
    End Sub

    Public Overrides ReadOnly Property IsCorrect() As Boolean
        Get
            Return Not NoAnswer AndAlso CType(cboBook.SelectedItem, Book).Id = CurrentAnswer.Book _
                AndAlso nudChapter.Value = CurrentAnswer.Chapter AndAlso nudVerse.Value = CurrentAnswer.Verse
        End Get
    End Property

    Public Overrides ReadOnly Property CorrectAnswer() As String
        Get
            Return Book.GetById(CurrentAnswer.Book).Book & " " & CurrentAnswer.Chapter & ":" & CurrentAnswer.Verse
        End Get
    End Property

End Class
