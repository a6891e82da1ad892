' Holds one question of a study module as an XML-serializable object: its text, media file names,
' up to three text hints, hint picture, audio, video and web address, and its answers. Public
' fields carry the serialized data, mostly as attributes, while the XmlIgnore properties are
' alternate names over those same fields. Verify checks file references against a ModuleVer and
' answer counts for some question types, adding QuestionVerifyFailure entries to a caller's list,
' and QuestionList runs it for each question. The Has properties report which hints exist, some by
' looking for the file on disk.
Imports System.Drawing
Imports System.IO
Imports System.Xml.Serialization

Imports StudyBuddy.Common

''' <summary>
''' Represents a question
''' </summary>
<XmlInclude(GetType(Answer))> Public Class Question

#Region " Enumerations "

    ''' <summary>
    ''' Defines the types of questions available
    ''' </summary>
    Public Enum QuestionType
        ''' <summary>
        ''' Numbering starts at 1, so the later members are 2 through 7, with BibleVerse at 7;
        ''' TypeId exposes these numbers in XML.
        ''' </summary>
        MultipleChoice = 1
        TrueFalse
        YesNo
        FillInTheBlank
        Spelling
        MultiplePictures
        BibleVerse
    End Enum

#End Region

#Region " Declarations "

    ' Serialized Variable Declarations
    Public Text As String = ""
    <XmlAttribute()> Public PictureFileName As String = ""
    <XmlAttribute()> Public AudioFileName As String = ""
    <XmlAttribute()> Public VideoFileName As String = ""
    Public HintText1 As String = ""
    Public HintText2 As String = ""
    Public HintText3 As String = ""
    <XmlAttribute()> Public HintPictureFileName As String = ""
    <XmlAttribute()> Public HintAudioFileName As String = ""
    <XmlAttribute()> Public HintVideoFileName As String = ""
    <XmlAttribute()> Public IsAnswersRotate As Boolean = True
    <XmlAttribute()> Public HintWebAddress As String = ""
    ''' <summary>
    ''' A Byte, so the size must fit 0 to 255.
    ''' </summary>
    <XmlAttribute()> Public FontSize As Byte = 12
    <XmlArrayItem("Answer")> Public Answers As AnswerList = New AnswerList

    ' Private variable declarations
    Private _qType As Object = QuestionType.MultipleChoice

#End Region

#Region " Constructors "

    ''' <summary>
    '''  Creates a blank question
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    '''  Creates a question with the question text supplied
    ''' </summary>
    Public Sub New(ByVal questionText As String)
        Text = questionText
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    '''  Verifies the module against known criteria
    ''' </summary>
    Public Function Verify(ByVal mdl As ModuleVer, ByVal failures As VerifyFailureList) As Boolean
        ' List of failures encountered
        Dim mdFailures As VerifyFailureList = New VerifyFailureList

        ' Verify files exist everywhere they are referenced
        VerifyFileExists(mdl, mdFailures, PictureFile, "Images")
        VerifyFileExists(mdl, mdFailures, VideoFile, "Video")
        VerifyFileExists(mdl, mdFailures, AudioFile, "Audio")
        VerifyFileExists(mdl, mdFailures, HintPictureFileName, "Images")
        VerifyFileExists(mdl, mdFailures, HintVideoFileName, "Video")
        VerifyFileExists(mdl, mdFailures, HintAudioFileName, "Audio")
        VerifyWebAddress(mdl, mdFailures, HintWebAddress)

        ' Verify answer counts and types
        Select Case _qType
            ' _qType may hold an Integer set through TypeId or an enum set through Type, and the
            ' comparison works on either; only MultipleChoice and MultiplePictures get answer
            ' checks, so other types are checked for files and the web address alone.
            Case QuestionType.MultipleChoice
                ' Both checks run, so one question can add two failures: with one non-blank answer
                ' and none marked correct, both InsufficientNumNonBlankAnswers and
                ' IncorrectNumCorrectAnswers are added and Verify returns False.
                If Answers.NonBlankAnswerCount < 2 Then mdFailures.Add(New QuestionVerifyFailure(Me, mdl, QuestionVerifyFailure.QuestionVerifyFailureType.InsufficientNumNonBlankAnswers))
                If Answers.CorrectAnswerCount <> 1 Then mdFailures.Add(New QuestionVerifyFailure(Me, mdl, QuestionVerifyFailure.QuestionVerifyFailureType.IncorrectNumCorrectAnswers))
            Case QuestionType.MultiplePictures
                ' Exactly four picture answers and exactly one correct answer are required; three
                ' pictures gives IncorrectNumPictureAnswers.
                If Answers.PictureCount <> 4 Then mdFailures.Add(New QuestionVerifyFailure(Me, mdl, QuestionVerifyFailure.QuestionVerifyFailureType.IncorrectNumPictureAnswers))
                If Answers.CorrectAnswerCount <> 1 Then mdFailures.Add(New QuestionVerifyFailure(Me, mdl, QuestionVerifyFailure.QuestionVerifyFailureType.IncorrectNumCorrectAnswers))

                ' Verify all the pictures exist as well
                Dim a As Answer
                ' Each answer's picture is checked, and VerifyFileExists skips answers with no
                ' picture name.
                For Each a In Answers
                    VerifyFileExists(mdl, mdFailures, a.Picture, "Images")
                Next
        End Select

        ' Failures are gathered in a local list first so the return value reflects this question
        ' alone, even when the caller's list already holds failures from other questions.
        failures.AddRange(mdFailures)
        Return mdFailures.Count = 0
    End Function

    ''' <summary>
    '''  Verifies that the file specified exists within the module
    ''' </summary>
    Protected Sub VerifyFileExists(ByVal mdl As ModuleVer, ByVal failures As VerifyFailureList, ByVal fileName As String, ByVal fileType As String)
        ' If the file exists, no check necessary, so just verify it exists here
        If Not fileName Is Nothing AndAlso fileName.Length > 0 AndAlso Not File.Exists(mdl.GetFilePath(fileType, fileName)) Then
            ' fileType is used both by GetFilePath to build the path and in the failure so its
            ' message names the kind of file.
            failures.Add(New QuestionVerifyFailure(Me, mdl, QuestionVerifyFailure.QuestionVerifyFailureType.FileDoesNotExist, fileName, fileType))
        End If
    End Sub

    ''' <summary>
    '''  Verifies that the web address specified is a proper web address
    ''' </summary>
    Protected Sub VerifyWebAddress(ByVal mdl As ModuleVer, ByVal failures As VerifyFailureList, ByVal url As String)
        ' A null or empty address counts as no hint, not as an invalid one.
        If Not url Is Nothing AndAlso url.Length > 0 AndAlso Not WebValidator.IsValidAddress(url) Then
            ' The URL goes into the failure's file-name slot, which is what FormatReason prints
            ' for InvalidWebAddress; html fills the type slot.
            failures.Add(New QuestionVerifyFailure(Me, mdl, QuestionVerifyFailure.QuestionVerifyFailureType.InvalidWebAddress, url, "html"))
        End If
    End Sub

    ''' <summary>
    '''  Returns whether the question has a stored picture
    ''' </summary>
    Public ReadOnly Property HasPicture() As Boolean
        Get
            Return IsFileName(PictureFile)
        End Get
    End Property

    ''' <summary>
    '''  Returns whether the question has a stored hint picture
    ''' </summary>
    Public ReadOnly Property HasHintPicture() As Boolean
        Get
            Return IsFileName(HintPictureFileName)
        End Get
    End Property

    ''' <summary>
    '''  Returns whether the filname is present in the file name property
    ''' </summary>
    Protected Function IsFileName(ByVal fileName As String) As Boolean
        ' Null and empty both count as no file; Length is read only when the string is not
        ' Nothing.
        Dim ret As Boolean = Not fileName Is Nothing
        If ret Then ret = fileName.Length > 0
        Return ret
    End Function

    ''' <summary>
    ''' Default property indexed by a ModuleVer, so q(mdl) returns the full image path of the hint
    ''' picture.
    ''' </summary>
    Default Public ReadOnly Property PictureHintFileName(ByVal mdl As ModuleVer) As String
        Get
            Return mdl.GetImageFilePath(PictureHint)
        End Get
    End Property

    Public ReadOnly Property HasPictureHint(ByVal mdl As ModuleVer) As Boolean
        Get
            Dim fileName As String = PictureHintFileName(mdl)
            ' And evaluates both sides, so File.Exists runs even for an empty name; the result is
            ' True only when a path was built and the file is there.
            Return fileName.Length > 0 And File.Exists(fileName)
        End Get
    End Property

    Public ReadOnly Property HasTextHint() As Boolean
        Get
            ' Any one of the three hint texts being non-empty is enough.
            Return HintText1.Length > 0 Or HintText2.Length > 0 Or HintText3.Length > 0
        End Get
    End Property

    Public ReadOnly Property HasWebHint() As Boolean
        Get
            Return WebHint.Length > 0
        End Get
    End Property

    Public ReadOnly Property HasAudioHint(ByVal mdl As ModuleVer) As Boolean
        Get
            ' Needs both a name and the file on disk; a name whose file is missing reports no
            ' audio hint.
            Return AudioHint.Length > 0 And File.Exists(mdl.GetAudioFilePath(AudioHint))
        End Get
    End Property

    Public ReadOnly Property HasVideoHint(ByVal mdl As ModuleVer) As Boolean
        Get
            Return VideoHint.Length > 0 And File.Exists(mdl.GetVideoFilePath(VideoHint))
        End Get
    End Property

    Public ReadOnly Property HasHints(ByVal mdl As ModuleVer) As Object
        Get
            ' True when any hint kind is present; the picture, audio and video checks read the
            ' disk through the module's paths.
            Return HasTextHint Or HasPictureHint(mdl) Or HasAudioHint(mdl) Or HasVideoHint(mdl) Or HasWebHint
        End Get
    End Property

#End Region

#Region " Properties "

    ''' <summary>
    ''' Serialized as a number: an attribute value of 2 reads back as TrueFalse through Type, and
    ''' the setter stores the raw Integer in _qType.
    ''' </summary>
    <XmlAttribute()> Public Property TypeId() As Integer
        Get
            Return CInt(_qType)
        End Get
        Set(ByVal Value As Integer)
            _qType = Value
        End Set
    End Property

    <XmlIgnore()> Public Property Question() As String
        Get
            Return Text
        End Get
        Set(ByVal Value As String)
            Text = Value
        End Set
    End Property

    <XmlIgnore()> Public Property AnswersRotate() As Boolean
        Get
            Return IsAnswersRotate
        End Get
        Set(ByVal Value As Boolean)
            IsAnswersRotate = Value
        End Set
    End Property

    <XmlIgnore()> Public Property Type() As QuestionType
        Get
            ' Converts whatever _qType holds, Integer or enum, to the enum.
            Return CType(_qType, QuestionType)
        End Get
        Set(ByVal Value As QuestionType)
            _qType = Value
        End Set
    End Property

    <XmlIgnore()> Public Property AudioFile() As String
        Get
            Return AudioFileName
        End Get
        Set(ByVal Value As String)
            AudioFileName = Value
        End Set
    End Property

    <XmlIgnore()> Public Property PictureFile() As String
        Get
            Return PictureFileName
        End Get
        Set(ByVal Value As String)
            PictureFileName = Value
        End Set
    End Property

    <XmlIgnore()> Public Property AudioHint() As String
        Get
            Return HintAudioFileName
        End Get
        Set(ByVal Value As String)
            HintAudioFileName = Value
        End Set
    End Property

    <XmlIgnore()> Public Property PictureHint() As String
        Get
            Return HintPictureFileName
        End Get
        Set(ByVal Value As String)
            HintPictureFileName = Value
        End Set
    End Property

    <XmlIgnore()> Public Property WebHint() As String
        Get
            Return HintWebAddress
        End Get
        Set(ByVal Value As String)
            HintWebAddress = Value
        End Set
    End Property

    <XmlIgnore()> Public Property VideoHint() As String
        Get
            Return HintVideoFileName
        End Get
        Set(ByVal Value As String)
            HintVideoFileName = Value
        End Set
    End Property

    <XmlIgnore()> Public Property TextHint1() As String
        Get
            Return HintText1
        End Get
        Set(ByVal Value As String)
            HintText1 = Value
        End Set
    End Property

    <XmlIgnore()> Public Property TextHint2() As String
        Get
            Return HintText2
        End Get
        Set(ByVal Value As String)
            HintText2 = Value
        End Set
    End Property

    <XmlIgnore()> Public Property TextHint3() As String
        Get
            Return HintText3
        End Get
        Set(ByVal Value As String)
            HintText3 = Value
        End Set
    End Property

    <XmlIgnore()> Public Property VideoFile() As String
        Get
            Return VideoFileName
        End Get
        Set(ByVal Value As String)
            VideoFileName = Value
        End Set
    End Property

#End Region


End Class


#Region " Collections "


''' <summary>
''' List of questions
''' </summary>
Public Class QuestionList
    Inherits StudyBuddyList

#Region " Methods "

    ''' <summary>
    ''' Verifies the module against known criteria
    ''' </summary>
    Public Function Verify(ByVal mdl As ModuleVer, ByVal failures As VerifyFailureList)
        ' List of failures encountered
        Dim mdFailures As VerifyFailureList = New VerifyFailureList

        ' Verify each question
        For Each q As Question In Me
            ' Each question appends its own failures to mdFailures; its Boolean result is not used
            ' here.
            q.Verify(mdl, mdFailures)
        Next

        failures.AddRange(mdFailures)
        ' True when any question in the list added a failure.
        Return mdFailures.Count > 0

    End Function

#End Region

#Region " Properties "

    Default Public Shadows Property Item(ByVal index As Integer) As Question
        Get
            ' Casts the stored item to Question; the setter hands the value straight to the base
            ' list.
            Return DirectCast(MyBase.Item(index), Question)
        End Get
        Set(ByVal Value As Question)
            MyBase.Item(index) = Value
        End Set
    End Property

#End Region

End Class

#End Region
