' Base form for the application's windows. It keeps a dragged window on the primary screen by
' rewriting the WM_MOVING rectangle. Through IsIgnoreIndexChanged, raised during WM_NOTIFY and
' SetListBox, it lets selection handlers skip changes the user did not make, with MarkSelections
' as the hook run afterwards. It also copies selections between list boxes and ILists, carries
' DEBUG-only trace and topmost helpers, and restarts the application through a helper program. It
' forwards the IResources members to the shared StudyBuddyResources.Resources object and collects
' regular-expression validation failures into one message.
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Collections
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Text.RegularExpressions

Public Class StudyBuddyForm
    Inherits Form
    Implements IResources
#Region "Win32 APIs"
    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function BitBlt Lib "gdi32" ( _
       ByVal hdcDest As IntPtr, _
       ByVal nXDest As Integer, _
       ByVal nYDest As Integer, _
       ByVal nWidth As Integer, _
       ByVal nHeight As Integer, _
       ByVal hdcSrc As IntPtr, _
       ByVal nXSrc As Integer, _
       ByVal nYSrc As Integer, _
       ByVal dwRop As Integer) As Boolean

#End Region

#Region "Common Routine"
    ''' <summary>
    ''' Raster operation that copies the source pixels unchanged onto the destination.
    ''' </summary>
    Private Const SRCCOPY As Integer = &HCC0020

    ''' <summary>
    ''' Both device contexts are taken from the Graphics objects for the BitBlt and released
    ''' afterwards, since neither Graphics can draw while its HDC is held. ptSrc is the top-left
    ''' corner read from the source, rcDest sets both where to paint and how much to copy, and the
    ''' result is BitBlt's success flag.
    ''' </summary>
    Protected Shared Function Copy(ByVal grSrc As Graphics, ByVal grDest As Graphics, ByVal rcDest As Rectangle, ByVal ptSrc As Point) As Boolean
        Dim hdcDest As IntPtr = grDest.GetHdc()
        Dim hdcSrc As IntPtr = grSrc.GetHdc()
        Dim bRet As Boolean
        bRet = BitBlt(hdcDest, rcDest.Left, rcDest.Top, rcDest.Width, rcDest.Height, hdcSrc, ptSrc.X, ptSrc.Y, SRCCOPY)
        grDest.ReleaseHdc(hdcDest)
        grSrc.ReleaseHdc(hdcSrc)
        Return bRet
    End Function

#End Region

#Region "Common Constant"

    Protected Const WM_CLOSE As Integer = &H10
    Protected Const WM_MOVING As Integer = &H216
    Protected Const WM_NOTIFY As Integer = &H4E
    Protected Const WM_NCHITTEST As Integer = &H84
    Protected Const WM_NCLBUTTONDBLCLK As Integer = &HA3
    Protected Const WM_SETCURSOR As Integer = 32
    Protected Const HTCLIENT As Integer = 1
    Protected Const HTCAPTION As Integer = 2
#End Region
    ''' <summary>
    ''' Posting queues WM_CLOSE, so the form closes after the current message handler returns rather
    ''' than inside it.
    ''' </summary>
    Protected Sub PostCloseMessage()
        PostMessage(WM_CLOSE, 0, 0)
    End Sub
    ''' <summary>
    ''' Targets this form's own window handle; the result comes back untyped as Object.
    ''' </summary>
    Protected Function PostMessage(ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        Return PostMessage(Me.Handle.ToInt32, msg, wParam, lParam)
    End Function

    ''' <summary>
    ''' _isLoaded turns true only after the base OnLoad, so IsIgnoreIndexChanged reports true
    ''' throughout the Load event and before it.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Me.BackColor = Color.FromArgb(20, 151, 232)
        Me.ForeColor = Color.Black
        _isLoaded = True
    End Sub

    ''' <summary>
    ''' Same field order as the Win32 RECT that WM_MOVING points to, so it can be marshaled in and
    ''' out of lParam.
    ''' </summary>
    Structure RECTAPI
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer
    End Structure

    Protected Function IsWithin(ByVal rc1 As Rectangle, ByVal rc2 As Rectangle) As Boolean
        ' True when rc1 lies entirely inside rc2, shared edges included.
        Return (rc1.Left >= rc2.Left And rc1.Right <= rc2.Right And rc1.Top >= rc2.Top And rc1.Bottom <= rc2.Bottom)
    End Function

    Protected Overrides Sub WndProc(ByRef msg As System.Windows.Forms.Message)
        If msg.Msg = WM_MOVING Then
            ' During a drag, lParam points at the proposed window rectangle; writing a corrected
            ' one back into that memory makes Windows place the window there.
            Dim rect As RECTAPI = CType(msg.GetLParam(GetType(RECTAPI)), RECTAPI)
            Dim rcForm As Rectangle
            rcForm = New Rectangle(rect.left, rect.top, rect.right - rect.left, rect.bottom - rect.top)
            If Not IsWithin(rcForm, Screen.PrimaryScreen.Bounds) Then
                rcForm = MoveInto(rcForm, Screen.PrimaryScreen.Bounds)
                rect.left = rcForm.Left
                rect.top = rcForm.Top
                rect.right = rcForm.Right
                rect.bottom = rcForm.Bottom
                Marshal.StructureToPtr(rect, msg.LParam, True)
            End If
        End If

        ' The earlier value is saved so nested messages restore it instead of clearing it.
        ' WM_NOTIFY raises the flag while the base handler runs, and MarkSelections then runs.
        ' Because the getter is also true before the form is loaded, MarkSelections runs after
        ' every message until OnLoad completes.
        Dim wasIgnoring As Boolean = _isIgnoreIndexChanged
        Try
            If msg.Msg = WM_NOTIFY Then
                Me.IsIgnoreIndexChanged = True
            End If
            MyBase.WndProc(msg)
            If Me.IsIgnoreIndexChanged Then
                Me.MarkSelections()
            End If
        Finally
            ' The Finally restores the flag even if the base handler throws.
            Me.IsIgnoreIndexChanged = wasIgnoring
        End Try
    End Sub

    Protected Overridable Sub MarkSelections()
    End Sub

    ''' <summary>
    ''' Left and top are fixed first, then right and bottom, so a rectangle larger than rc2 ends
    ''' aligned to rc2's right or bottom edge. For example, with rc2 0 to 1920 wide, rc1 at X 1800
    ''' and width 400 has a Right of 2200, so X becomes 1520.
    ''' </summary>
    Private Function MoveInto(ByVal rc1 As Rectangle, ByVal rc2 As Rectangle) As Rectangle
        If rc1.Left < rc2.Left Then
            rc1.X = rc2.Left
        End If
        If rc1.Top < rc2.Top Then
            rc1.Y = rc2.Top
        End If
        If rc1.Right > rc2.Right Then
            rc1.X = rc2.Right - rc1.Width
        End If
        If rc1.Bottom > rc2.Bottom Then
            rc1.Y = rc2.Bottom - rc1.Height
        End If
        Return rc1
    End Function

    Dim _isLoaded As Boolean = False
    Dim _isIgnoreIndexChanged As Boolean = False

    ''' <summary>
    ''' IsIgnoreIndexChanged reads this, so an override also changes when selection changes are
    ''' ignored; the value is returned as Object.
    ''' </summary>
    Public Overridable ReadOnly Property IsLoaded()
        Get
            Return _isLoaded
        End Get
    End Property

    'A ListBox will receive a selection-changed message for various reason such as
    'the form that the list box is attached to is reactivated by clicking the mouse
    'button on it, or the listbox is scrolled by a notification message synchronized
    'to another listbox.  In these cases, the selected item should not be changed.

    Protected Property IsIgnoreIndexChanged() As Boolean
        Get
            ' True until the form is loaded or while the flag is set; the setter only changes the
            ' flag, so a False just assigned can still read back True before load.
            Return Not Me.IsLoaded Or _isIgnoreIndexChanged
        End Get
        Set(ByVal Value As Boolean)
            _isIgnoreIndexChanged = Value
        End Set
    End Property

    Public Overridable Sub HandleError(ByVal ex As Exception, Optional ByVal info As String = _
       "Error") Implements IResources.HandleError
        ErrorHandler.HandleError(ex, Me, info)
    End Sub

    Public Sub SetListBox(ByVal lb As ListBox, ByVal list As IList)
        ' Raises the flag so the selection changes below count as programmatic. Finally lowers it
        ' to False, not to its earlier value, even if the list or the box throws.
        Me.IsIgnoreIndexChanged = True
        Try
            ' If listbox is single-select, then set the selected item to 
            ' the first item of the IList.
            If lb.SelectionMode = SelectionMode.One Then
                ' An empty list leaves the current selection untouched.
                If list.Count > 0 Then _
                    lb.SelectedItem = list(0)
            Else
                ' If listbox is multi-select, then set the object's Selected
                ' property to true for each ListBoxItem that has an ID number
                ' equal to one in the list.
                Dim index As Int32
                Dim item As Object
                Dim value As Boolean
                For index = 0 To lb.Items.Count - 1
                    item = lb.Items.Item(index)
                    ' Contains relies on the items' Equals, so list entries need only compare
                    ' equal to box items, not be the same objects. Every index is set, so items
                    ' missing from the list are deselected.
                    value = list.Contains(item)
                    lb.SetSelected(index, value)
                Next
            End If
        Finally
            Me.IsIgnoreIndexChanged = False
        End Try
    End Sub

    ''' <summary>
    ''' Reads the box back into the list and changes no selection, so IsIgnoreIndexChanged is left
    ''' alone.
    ''' </summary>
    Public Sub GetListBox(ByVal list As IList, ByVal lb As ListBox)
        Dim index As Int32
        Dim item As Object
        If lb.SelectionMode = SelectionMode.One Then

            ' If listbox is single-select, then retrieve the selected item in 
            ' a list with count of zero or one.
            item = lb.SelectedItem
            ' Element 0 is replaced or added; with nothing selected, SelectedItem is Nothing and
            ' that is what goes in. Entries after index 0 are left as they are.
            If list.Count > 0 Then
                list.Item(0) = item
            Else
                list.Add(item)
            End If

        Else
            Dim selected As Boolean
            ' If listbox is multi-select, then put each selected item in the
            ' list and remove each deselected item.
            For index = 0 To lb.Items.Count - 1
                item = lb.Items.Item(index)
                selected = lb.GetSelected(index)
                If selected Then
                    ' The Contains checks keep duplicates out, and entries that are not items of
                    ' the box are never touched; Remove drops only the first equal entry.
                    If Not list.Contains(item) Then
                        list.Add(item)
                    End If
                ElseIf list.Contains(item) Then
                    list.Remove(item)
                End If
            Next
        End If
    End Sub

    Public Shared Sub SetAll(ByVal lb As ListBox, ByVal b As Boolean)
        Dim index As Int32
        ' Being Shared, it has no form whose IsIgnoreIndexChanged it could raise, so callers that
        ' need suppression set the flag themselves.
        For index = 0 To lb.Items.Count - 1
            lb.SetSelected((index), b)
        Next
    End Sub

    Public Shared Sub SelectAll(ByVal lb As ListBox)
        SetAll(lb, True)
    End Sub
    Public Shared Sub ResetAll(ByVal lb As ListBox)
        SetAll(lb, False)
    End Sub

    ''' <summary>
    ''' Holds the names pushed by DebugTraceFuncEnter, and its depth sets the width of DebugIndent.
    ''' Calls to the Conditional("DEBUG") methods are removed when DEBUG is not defined, so the
    ''' stack stays empty in such builds.
    ''' </summary>
    Private funcs As New Stack

    <Conditional("DEBUG")> Protected Sub DebugTraceFuncEnter(ByVal name As String)
        funcs.Push(name)
    End Sub

    Protected ReadOnly Property DebugIndent() As String
        <Conditional("DEBUG")> Get
            ' One space per open function: three entries give three spaces, and an empty stack
            ' gives an empty string.
            Dim indent As String = ""
            Dim num As Integer = funcs.Count
            If num > 0 Then indent = New String(" "c, num)
            Return indent
        End Get
    End Property

    <Conditional("DEBUG")> Protected Sub DebugTraceFuncExit()
        ' An exit without a matching enter is ignored rather than failing on an empty stack.
        If funcs.Count > 0 Then
            Dim name As String = CType(funcs.Peek(), String)
            funcs.Pop()
        End If
    End Sub

    <Conditional("DEBUG")> Protected Sub DebugWrite(ByVal s As String)

    End Sub

    ''' <summary>
    ''' Set by Restart just before the process exits, and read through IsRestarting.
    ''' </summary>
    Private _restart As Boolean = False

    Public Sub New()

        MyBase.New()
    End Sub

    Public Sub New(ByVal _owner As Form)

        MyBase.New()
        ' A Nothing owner leaves the form unowned.
        If Not _owner Is Nothing Then Me.Owner = _owner
    End Sub

    ''' <summary>
    ''' Yes calls Restart, which ends the process, so nothing after it runs; No only tells the user.
    ''' </summary>
    Public Sub UpdateRestartMsg()

        Dim result As DialogResult = Me.FormMessageBox( _
             "Application updates were downloaded and installed successfully." & ControlChars.CrLf & _
             Me.AppName & " needs to restart in order for the updates to take effect.  " & _
             "Do you want to exit " & Me.AppName & "?", "Restart Required", _
             MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            Restart()
        Else
            Me.FormMessageBox( _
                 "The recently installed application updates will not take effect until you " & _
                 "exit and restart " & Me.AppName, _
                    "Restart Required", _
                     MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ' This is unique to the application form
    Public Function FormMessageBox( _
            ByVal text As String, _
            ByVal caption As String, _
            ByVal btns As MessageBoxButtons, _
            ByVal icon As MessageBoxIcon) As DialogResult

        ' Passing Me makes the box modal to this form.
        Return MessageBox.Show(Me, text, caption, btns, icon)
    End Function

    Public ReadOnly Property HasFocus()
        Get
            ' Checks the form and its direct child controls only, so a focused control nested
            ' inside a panel or group box is not seen; the result is returned as Object.
            Dim isFocused As Boolean = Me.Focused
            If Not isFocused Then
                Dim button As Control
                For Each button In Me.Controls
                    isFocused = button.Focused
                    If isFocused Then Exit For
                Next button
            End If
            Return isFocused
        End Get
    End Property

    ''' <summary>
    ''' Calls are compiled only when RELEASE is defined. The form is activated and raised only when
    ''' it is visible and HasFocus finds nothing focused.
    ''' </summary>
    <Conditional("RELEASE")> Public Sub ToFront()
        If Not HasFocus And Me.Visible Then
            Me.Activate()
            Me.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Calls are dropped unless DEBUG is defined; the shared overload does the same for any form
    ''' passed in.
    ''' </summary>
    <Conditional("DEBUG")> _
      Public Sub DebugSetTopMost(ByVal b As Boolean)
        Me.TopMost = b
    End Sub
    <Conditional("DEBUG")> _
  Public Shared Sub DebugSetTopMost(ByVal form As Form, ByVal b As Boolean)
        form.TopMost = b
    End Sub

    ''' <summary>
    ''' Starts the helper program hidden, with the two program names as its arguments. A failure to
    ''' start is reported through HandleError, and the process exits either way.
    ''' </summary>
    Public Sub Restart()
        Try
            ' This process restarts the current running process
            Dim psi As System.Diagnostics.ProcessStartInfo = _
                New System.Diagnostics.ProcessStartInfo( _
                   "StudyBuddyRestart.exe")
            psi.Arguments = "PostApplicationExitActivationProcess.exe msvr32.exe"

            psi.CreateNoWindow = True
            psi.WindowStyle = ProcessWindowStyle.Hidden
            Dim proc As Diagnostics.Process = New System.Diagnostics.Process()
            Diagnostics.Process.Start(psi)
        Catch ex As Exception
            HandleError(ex)
        End Try
        _restart = True
        ' The process ends here, with 0. The question comes from the updater through Invoke, often
        ' while a box of fclsMain's Load is open (the new unit's); under Mono, Application.Exit in
        ' that box's loop waits without end to hide it, or ends only that loop, so the process stayed.
        Environment.Exit(0)
    End Sub

    Public ReadOnly Property IsRestarting() As Boolean
        Get
            Return _restart
        End Get
    End Property

    ''' <summary>
    ''' Uses reflection, so any control type with a FlatStyle property gets FlatStyle.System and
    ''' other controls are skipped; the walk recurses through every child.
    ''' </summary>
    Protected Sub SetFlatStyle(ByVal ctrl As Control)
        Dim typeClass As Type = ctrl.GetType()
        Dim prop As PropertyInfo = typeClass.GetProperty("FlatStyle")
        If Not prop Is Nothing Then prop.SetValue(ctrl, FlatStyle.System, Nothing)
        Dim child As Control
        For Each child In ctrl.Controls
            SetFlatStyle(child)
        Next child
    End Sub

    ''' <summary>
    ''' Each IResources member forwards to the shared StudyBuddyResources.Resources, so they throw
    ''' NullReferenceException if that object failed to load.
    ''' </summary>
    Protected ReadOnly Property AppName() As String Implements IResources.AppName
        Get
            Return StudyBuddyResources.Resources.AppName
        End Get
    End Property

    Protected ReadOnly Property BetaTesterCredits() As String Implements IResources.BetaTesterCredits
        Get
            Return StudyBuddyResources.Resources.BetaTesterCredits
        End Get
    End Property

    Protected ReadOnly Property CompanyName() As String Implements IResources.CompanyName
        Get
            Return StudyBuddyResources.Resources.CompanyName
        End Get
    End Property

    Protected ReadOnly Property Copyright() As String Implements IResources.Copyright
        Get
            Return StudyBuddyResources.Resources.Copyright
        End Get
    End Property

    Protected ReadOnly Property Email() As String Implements IResources.Email
        Get
            Return StudyBuddyResources.Resources.Email
        End Get
    End Property

    Protected ReadOnly Property Item(ByVal index As String) As Object Implements IResources.Item
        Get
            Return StudyBuddyResources.Resources.Item(index)
        End Get
    End Property

    Protected ReadOnly Property ModuleName() As String Implements IResources.ModuleName
        Get
            Return StudyBuddyResources.Resources.ModuleName
        End Get
    End Property

    Protected ReadOnly Property Patent() As String Implements IResources.Patent
        Get
            Return StudyBuddyResources.Resources.Patent
        End Get
    End Property

    Protected ReadOnly Property StudyBuddySplashFileName() As String Implements IResources.StudyBuddySplashFileName
        Get
            Return StudyBuddyResources.Resources.StudyBuddySplashFileName
        End Get
    End Property

    Protected ReadOnly Property TeachersAssistantSplashFileName() As String Implements IResources.TeachersAssistantSplashFileName
        Get
            Return StudyBuddyResources.Resources.TeachersAssistantSplashFileName
        End Get
    End Property

    Protected ReadOnly Property TestName() As String Implements IResources.TestName
        Get
            Return StudyBuddyResources.Resources.TestName
        End Get
    End Property

    Protected ReadOnly Property WebSite() As String Implements IResources.WebSite
        Get
            Return StudyBuddyResources.Resources.WebSite
        End Get
    End Property

    Protected ReadOnly Property SupportEMail() As String Implements IResources.SupportEMail
        Get
            Return StudyBuddyResources.Resources.SupportEMail
        End Get
    End Property

    ''' <summary>
    ''' errors counts failures across several calls that share the same ByRef variables. Only the
    ''' call that brings it to 1 moves focus, so the first invalid box gets the cursor.
    ''' </summary>
    Protected Sub ValidateTextBox(ByVal textBox As TextBox, ByVal fldName As String, ByVal exp As String, ByRef sError As String, ByRef errors As Integer)
        If Not ValidateString(textBox.Text, fldName, exp, sError, errors) Then
            If errors = 1 Then textBox.Focus()
        End If
    End Sub

    Protected Overloads Function ValidateString(ByVal text As String, ByVal fldName As String, ByVal exp As String, ByRef sError As String, ByRef errors As Integer) As Boolean
        ' The pattern is tried on the trimmed text, and IsMatch accepts a match anywhere in it, so
        ' exp needs ^ and $ to demand a whole-field match.
        Dim regex As New Regex(exp)
        Dim matched As Boolean = regex.IsMatch(text.Trim)

        If Not matched Then
            errors += 1
            ' sError must not be Nothing. The first failure adds a leading line break, then each
            ' field name ends with one; starting from "", failing "Name" then "Email" gives
            ' NewLine, Name, NewLine, Email, NewLine and errors 2.
            If sError.Length = 0 Then
                sError += ControlChars.NewLine
            End If
            sError += fldName + ControlChars.NewLine
        End If

        Return matched
    End Function
End Class
