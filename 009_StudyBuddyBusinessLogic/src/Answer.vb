' Holds one answer to a question as public fields that XmlSerializer writes, the ones marked
' XmlAttribute as attributes and the rest as elements. Each property marked XmlIgnore reads and
' writes one of those fields under another name, so a value never appears twice in the XML.
' HasPicture is worked out from PictureFileName and is not stored.
Imports System.Xml.Serialization

Public Class Answer
	#region "ALL Attributes"
	Public Text As String = ""

    <XmlAttribute()> Public PictureFileName As String = ""
    <XmlAttribute()> Public IsTrueFalse As Boolean

    Public Definition As String = ""
    Public Sentence As String = ""

    <XmlAttribute()> Public Book As Short
    <XmlAttribute()> Public Chapter As Short
    <XmlAttribute()> Public Verse As Short

    Public FunFact As String = ""
    Public FunFactIncorrect As String = ""
    <XmlAttribute()> Public FontSize As Byte
    <XmlAttribute()> Public IsCorrect As Boolean
    <XmlAttribute()> Public IsNumeric As Boolean
    <XmlAttribute()> Public IsIgnoreCaps As Boolean
    ''' <summary>
    ''' Answer is another name for Text, so setting either one changes the same value.
    ''' </summary>
    <XmlIgnore()> _
    Public Property Answer() As String
        Get
            Return Text
        End Get
        Set(ByVal Value As String)
            Text = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property CorrectAnswer() As Boolean
        Get
            Return IsCorrect
        End Get
        Set(ByVal Value As Boolean)
            IsCorrect = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property IgnoreCapitalization() As Boolean
        Get
            Return IsIgnoreCaps
        End Get
        Set(ByVal Value As Boolean)
            IsIgnoreCaps = Value
        End Set
    End Property


    <XmlIgnore()> _
    Public Property NumericOnly() As Boolean
        Get
            Return IsNumeric
        End Get
        Set(ByVal Value As Boolean)
            IsNumeric = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property Picture() As String
        Get
            Return PictureFileName
        End Get
        Set(ByVal Value As String)
            PictureFileName = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property TrueFalse() As Boolean
        Get
            Return IsTrueFalse
        End Get
        Set(ByVal Value As Boolean)
            IsTrueFalse = Value
        End Set
    End Property

#end region

#Region "Constructor"
    ''' <summary>
    ''' A public parameterless constructor is needed by XmlSerializer to create instances when
    ''' reading XML.
    ''' </summary>
    Sub New()
	End Sub

	''' <summary>
	''' Sets only Text; every flag stays False and every number stays 0.
	''' </summary>
	Sub New(answerText As string )
		Text = answerText
	End Sub
#End Region

#Region "Dependent Property"
	''' <summary>
	''' True only for a PictureFileName that is non-null and non-empty; a name made of spaces still
	''' counts, and the file itself is never checked.
	''' </summary>
	ReadOnly Property HasPicture() As Boolean
		Get
			Return IsFileName(PictureFileName)
		End Get
	End Property

	Protected Function IsFileName(ByVal fileName As String) As Boolean
        ' The null test comes first so that Length is never read on Nothing; Nothing and "" both
        ' give False.
        Dim rVal As Boolean = fileName IsNot Nothing
        If rVal Then rVal = fileName.Length > 0
        Return rVal
    End Function
#End Region

End Class
