' Describes the multimedia file categories the application recognizes (audio, video, Flash and
' bitmap) as four shared instances built from fixed extension lists. Each instance holds a key, a
' display name and its own copy of the extensions. It answers whether an extension belongs to it
' and formats the list for display and for a file-dialog filter. The shared Is* checks combine a
' file-existence test with the lowercased extension from Ext.
Option Strict On
Option Explicit On 

Imports System.IO
Imports System.Text
Imports System.Collections.Specialized

Public Class MMFile
    ' Lists of recognized file types for multimedia support
    Private Shared arAudio As String() = New String() {".wav"}
    ''' <summary>
    ''' The arrays are declared above the instances that use them because shared fields are
    ''' initialized in declaration order; placed below, the constructors would receive Nothing.
    ''' </summary>
    Private Shared arVideo As String() = New String() {".asf", ".wmv", ".avi"}
    Private Shared arFlash As String() = New String() {".swf"}
    Private Shared arBitmap As String() = New String() {".bmp", ".jpg", ".gif"}

    ' Corresponding MMFile objects
    Private Shared _audio As MMFile = New MMFile( _
        "audio", "Audio Files", arAudio)
    Private Shared _video As MMFile = New MMFile( _
        "video", "Video Files", arVideo)
    Private Shared _flash As MMFile = New MMFile( _
        "flash", "Flash Files", arFlash)
    Private Shared _bitmap As MMFile = New MMFile( _
        "bitmap", "Bitmap Files", arBitmap)

    ' Instance variables
    Private _key As String
    Private _name As String
    ''' <summary>
    ''' Each instance fills its own collection, so the shared arrays are copied rather than kept.
    ''' </summary>
    Private _types As New StringCollection()

    ' Private constructors
    Private Sub New(ByVal key As String, ByVal name As String, _
                    ByVal types As String())
        Init(key, name, types)
    End Sub

    Private Sub New(ByVal key As String, ByVal name As String, _
                    ByVal types As StringCollection)
        Init(key, name, types)
    End Sub

    Private Sub Init(ByVal key As String, ByVal name As String, _
                     ByVal types As String())
        _key = key
        _name = name
        _types.AddRange(types)
    End Sub

    Private Sub Init(ByVal key As String, ByVal name As String, _
                     ByVal types As StringCollection)
        _key = key
        _name = name
        Dim type As String
        ' Copies item by item from the caller's collection, so later changes to that collection do
        ' not reach this instance.
        Dim [enum] As StringEnumerator = types.GetEnumerator()
        While [enum].MoveNext()
            type = [enum].Current
            _types.Add(type)
        End While
    End Sub

    Public ReadOnly Property Key() As String
        Get
            Return _key
        End Get
    End Property

    ''' <summary>
    ''' The instances are shared, so a new Name is seen by every caller of Audio, Video, Flash or
    ''' Bitmap.
    ''' </summary>
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

    Public Function Contains(ByVal s As String) As Boolean
        ' Exact, case-sensitive match that includes the dot, such as ".wav"; the Is* checks
        ' lowercase their input through Ext first.
        Return _types.Contains(s)
    End Function

    Public ReadOnly Property Extensions() As String
        Get
            ' Video gives ".asf;.wmv;.avi", and an empty list gives an empty string.
            Dim builder As New StringBuilder
            Dim type As String
            Dim [enum] As StringEnumerator = _types.GetEnumerator()
            While [enum].MoveNext()
                type = [enum].Current
                If builder.Length > 0 Then builder.Append(";")
                builder.Append(type)
            End While
            Return builder.ToString
        End Get
    End Property

    ''' <summary>
    ''' File-dialog filter in "display|pattern" form, e.g. "Video Files
    ''' (.asf;.wmv;.avi)|*.asf;*.wmv;*.avi".
    ''' </summary>
    Public ReadOnly Property Filter() As String
        Get
            Dim builder As New StringBuilder
            Dim ext As String = Extensions
            builder.Append(Name)
            builder.Append(" (")
            builder.Append(ext)
            builder.Append(")|")
            ' Putting one * at the front and one after each separator turns ".asf;.wmv" into
            ' "*.asf;*.wmv".
            builder.Append("*" & ext.Replace(";", ";*"))
            Return builder.ToString
        End Get
    End Property

    Public Shared ReadOnly Property Audio() As MMFile
        Get
            Return _audio
        End Get
    End Property

    Public Shared ReadOnly Property Video() As MMFile
        Get
            Return _video
        End Get
    End Property

    Public Shared ReadOnly Property Flash() As MMFile
        Get
            Return _flash
        End Get
    End Property

    Public Shared ReadOnly Property Bitmap() As MMFile
        Get
            Return _bitmap
        End Get
    End Property

    Public Shared Function IsAudio(ByVal s As String) As Boolean
        ' AndAlso skips Ext for missing files, so a nonexistent or empty path returns False before
        ' any FileInfo is built; an existing "Clip.WMV" passes Video.
        Return (File.Exists(s) AndAlso Audio.Contains(Ext(s)))
    End Function

    Public Shared Function IsVideo(ByVal s As String) As Boolean
        Return (File.Exists(s) AndAlso Video.Contains(Ext(s)))
    End Function

    Public Shared Function IsFlash(ByVal s As String) As Boolean
        Return (File.Exists(s) AndAlso Flash.Contains(Ext(s)))
    End Function

    Public Shared Function IsBitmap(ByVal s As String) As Boolean
        Return (File.Exists(s) AndAlso Bitmap.Contains(Ext(s)))
    End Function

    Public Shared Function Ext(ByVal s As String) As String
        ' Lower case file extension
        Dim file As New FileInfo(s)
        ' Extension includes the dot and is empty for a name without one; "a.JPG" gives ".jpg".
        Return file.Extension.ToLower()
    End Function

End Class
