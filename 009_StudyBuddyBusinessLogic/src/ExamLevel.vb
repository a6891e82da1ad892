''' <summary>
''' Exam strictness, stored by number: OpenBook 0, MidTerm 1, Finals 2.
''' </summary>
Public Enum ExamLevel
	OpenBook
	MidTerm
	Finals
End Enum
