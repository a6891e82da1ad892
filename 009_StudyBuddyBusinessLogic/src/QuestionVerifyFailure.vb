' Describes one failed question check: the question, its module, the kind of failure and, for file
' and web-address failures, the value at fault. The two constructors enforce which kinds need that
' extra value, and Reason and SuggestedFix build readable text from the stored fields each time
' they are read. Question.Verify creates these and adds them to the caller's failure list.
Imports System.IO

Imports StudyBuddy.Common

''' <summary>
'''  Represents a specific Question Verification failure
''' </summary>
Public Class QuestionVerifyFailure
    Inherits VerifyFailure

#Region " Enumerations "

    ''' <summary>
    ''' No explicit values, so FileDoesNotExist is 0, the enum's default, and the rest follow as 1
    ''' to 4.
    ''' </summary>
    Public Enum QuestionVerifyFailureType
        FileDoesNotExist
        InvalidWebAddress
        InsufficientNumNonBlankAnswers
        IncorrectNumCorrectAnswers
        IncorrectNumPictureAnswers
    End Enum

#End Region

#Region " Declarations "

    Private _ques As Question
    Private _mdl As ModuleVer
    Private _failType As QuestionVerifyFailureType
    Private _fileName As String
    Private _fileType As String

#End Region

#Region " Constructors "

    ''' <summary>
    '''  Creates a validation failure with no filename which is not a file not exist failure
    ''' </summary>
    Public Sub New(ByVal q As Question, ByVal m As ModuleVer, ByVal failType As QuestionVerifyFailureType)
        ' FileDoesNotExist and InvalidWebAddress print a file name or URL in their reason, so this
        ' constructor, which cannot take one, refuses them.
        If failType = QuestionVerifyFailureType.FileDoesNotExist Then
            Throw New ArgumentException("FileName and Module FileType must be supplied for FileDoesNotExist failure")
        ElseIf failType = QuestionVerifyFailureType.InvalidWebAddress Then
            Throw New ArgumentException("URL must be supplied for IinvalidWebAddress failure")
        End If
        _ques = q
        _mdl = m
        _failType = failType
    End Sub

    ''' <summary>
    '''  Creates a validation failure with a filename which is a file not exist failure
    ''' </summary>
    Public Sub New(ByVal q As Question, ByVal m As ModuleVer, ByVal failType As QuestionVerifyFailureType, ByVal fileName As String, ByVal fileType As String)
        ' Only FileDoesNotExist requires both values; an InvalidWebAddress failure is accepted as
        ' given, with its URL expected in fileName.
        If failType = QuestionVerifyFailureType.FileDoesNotExist AndAlso (fileName Is Nothing Or fileType Is Nothing) Then
            Throw New ArgumentException("FileName and Module FileType must be supplied for FileDoesNotExist failure")
        End If
        _ques = q
        _mdl = m
        _failType = failType
        _fileName = fileName
        _fileType = fileType
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    '''  Returns the reason for the failure in formatted text to identify the problem
    ''' </summary>
    Public Overrides ReadOnly Property Reason() As String
        Get
            ' Recomputed on every read from the stored question, so later edits to the question's
            ' text show up in the message.
            Return FormatReason()
        End Get
    End Property

    ''' <summary>
    '''  Returns the suggested fix in text format
    ''' </summary>
    Public Overrides ReadOnly Property SuggestedFix() As String
        Get
            Return FormatSuggestedFix()
        End Get
    End Property

    ''' <summary>
    '''  Gerates the failure reason based on type
    ''' </summary>
    Protected Function FormatReason() As String
        Dim ret As String
        Select Case _failType
            Case QuestionVerifyFailureType.FileDoesNotExist
                ' ModuleName is concatenated into the format string, so it becomes part of the
                ' template rather than an argument; the placeholders take file name, file type,
                ' question text and module name in that order.
                ret = String.Format("File '{0}' ({1}) does not exist in Question '{2}' of " + VerifyFailure.ModuleName + " '{3}'.", _fileName, _fileType, _ques.Text, _mdl.Name)
            Case QuestionVerifyFailureType.InvalidWebAddress
                ' _fileName holds the URL here, as passed by Question.VerifyWebAddress.
                ret = String.Format("Web Address '{0}' is not valid in Question '{1}' of " + VerifyFailure.ModuleName + " '{2}'.", _fileName, _ques.Text, _mdl.Name)
            Case QuestionVerifyFailureType.InsufficientNumNonBlankAnswers
                ' The question type is shown by its enum name, for example MultipleChoice.
                ret = String.Format("Question '{0}' of " + VerifyFailure.ModuleName + " '{1}' does not have enough non-blank answers for a {2} question.", _ques.Text, _mdl.Name, _ques.Type.ToString)
            Case QuestionVerifyFailureType.IncorrectNumCorrectAnswers
                ret = String.Format("Question '{0}' of " + VerifyFailure.ModuleName + " '{1}' does not have the correct number of correct answers for a {2} question.", _ques.Text, _mdl.Name, _ques.Type.ToString)
            Case QuestionVerifyFailureType.IncorrectNumPictureAnswers
                ret = String.Format("Question '{0}' of " + VerifyFailure.ModuleName + " '{1}' does not have the correct number of picture answers for a {2} question.", _ques.Text, _mdl.Name, _ques.Type.ToString)
        End Select
        ' There is no Case Else, so a value outside the enum leaves ret as Nothing.
        Return ret
    End Function

    ''' <summary>
    '''  Generates the suggested fix based on the failure type
    ''' </summary>
    Protected Function FormatSuggestedFix() As String
        Dim ret As String
        Select Case _failType
            Case QuestionVerifyFailureType.FileDoesNotExist
                ret = "Set the file to one that exists."
            Case QuestionVerifyFailureType.InvalidWebAddress
                ret = "Set the web address to one that exists."
            Case QuestionVerifyFailureType.InsufficientNumNonBlankAnswers
                ret = "Add some non-blank answers to the question."
            Case QuestionVerifyFailureType.IncorrectNumCorrectAnswers
                ret = "Add or remove answers until the number is correct."
            Case QuestionVerifyFailureType.IncorrectNumPictureAnswers
                ret = "Add or remove picture answers until the number is correct."
        End Select
        ' Likewise Nothing for a value outside the enum.
        Return ret
    End Function

#End Region

End Class
