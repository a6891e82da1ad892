' Provides a Windows Forms editor where a category is chosen, then one of its modules, then one of
' that module's questions, and the selected question's text, type, font size, hints and media
' files are edited in place. Binding runs as a cascade: BindCategoryCombo calls BindModuleList,
' which calls BindQuestionList, which calls BindCurrentQuestion. Each level reads its parent's
' selection through the Current properties. The Updating flag keeps the SelectedIndexChanged
' handlers from starting a second cascade while a list is being rebound. Every edit is copied onto
' the current Question and written at once through SaveModule, and the module is saved again when
' the form closes.
Imports StudyBuddy.Common
Imports StudyBuddy.BusinessLogic
Imports StudyBuddy.ControlLibrary
Imports System.IO

Namespace StudyBuddy.SharedLibrary
''' <summary>
''' No field holds the current module, category or question. They are read from and written to the
''' selection of lboModule, cboCategory and lboQuestion, so rebinding a list also changes what the
''' Current properties return.
''' </summary>
Public Class fclsBuilder
    Inherits StudyBuddyForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region " Private Properties "


    ''' <summary>
    ''' Returns Nothing while lboModule has no selection. Setting it changes the list selection and
    ''' raises lboModule_SelectedIndexChanged, which rebinds the questions unless Updating is True.
    ''' </summary>
    Private Property CurrentModule() As ModuleVer
        Get
            Return CType(lboModule.SelectedItem, ModuleVer)
        End Get
        Set(ByVal Value As ModuleVer)
            lboModule.SelectedItem = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing while the combo is empty. BindModuleList and mnuModuleAdd_Click read its Id
    ''' without a check, so they need a category to be selected.
    ''' </summary>
    Private ReadOnly Property CurrentCategory() As Category
        Get
            Return CType(cboCategory.SelectedItem, Category)
        End Get
    End Property
    ''' <summary>
    ''' Setting Nothing clears the question list's selection; DeleteQuestion does this before
    ''' removing the question. Setting a question raises lboQuestion_SelectedIndexChanged, which
    ''' shows that question unless Updating is True.
    ''' </summary>
    Private Property CurrentQuestion() As Question
        Get
            Return CType(lboQuestion.SelectedItem, Question)
        End Get
        Set(ByVal Value As Question)
            lboQuestion.SelectedItem = Value
        End Set
    End Property

    ''' <summary>
    ''' A plain boolean, not a nesting counter. Every Bind method's Finally sets it to False, so
    ''' once a nested Bind call returns, the caller's suppression is gone. AddQuestion and
    ''' DeleteQuestion depend on this: their later selection changes do fire the handlers.
    ''' </summary>
    Private _updating As Boolean = False
    Private Property Updating() As Boolean
        Get
            Return _updating
        End Get
        Set(ByVal Value As Boolean)
            _updating = Value
        End Set
    End Property


#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Builds the captions from AppName, ModuleName and TestName so the form uses the configured
    ''' wording. It hides the question editor before any data is bound, then starts the binding
    ''' cascade from the category combo.
    ''' </summary>
    Private Sub fclsBuilder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = AppName & " - " & ModuleName & " Creator"
            mnuTest.Text = "&" & TestName
            mnuModule.Text = "&" & ModuleName
            btnAddModule.Text = "Add " & ModuleName
            gbUnit.Text = "Select " & ModuleName
            Label2.Text = "Select a " & ModuleName & " to edit."

            ' The three Help menu handlers read this path, so it must be set before any of them
            ' can run.
            hlpProvider.HelpNamespace = Application.StartupPath & "\StudyBuddy.chm"
            ClearAll()
            BindCategoryCombo()
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Setting DataSource raises cboCategory_SelectedIndexChanged. Updating stays True until
    ''' DisplayMember and ValueMember are set, so that handler does not rebind modules against a
    ''' half-configured combo. BindModuleList is then called once, explicitly, for the category that
    ''' binding selected.
    ''' </summary>
    Private Sub BindCategoryCombo()
        cboCategory.BeginUpdate()
        Updating = True
        Try
            cboCategory.DataSource = Category.All
            cboCategory.DisplayMember = "Name"
            cboCategory.ValueMember = "Id"
            Updating = False
            BindModuleList()
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
            Updating = False
            cboCategory.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' With zero modules the list is left without a DataSource. CurrentModule is then Nothing,
    ''' BindQuestionList takes its empty branch and BindCurrentQuestion ends in ClearAll, so the
    ''' editor is hidden for an empty category.
    ''' </summary>
    Private Sub BindModuleList()
        lboModule.BeginUpdate()
        Updating = True
        Try
            ' Dropping the old DataSource first empties the list even when the new category has no
            ' modules, so the previous category's modules never stay visible.
            lboModule.DataSource = Nothing
            ' If no category is selected, CurrentCategory is Nothing and this line throws. The
            ' Catch reports the error through HandleError, and the questions are not rebound.
            Dim oModuleList As New ModuleVerList(CurrentCategory.Id)
            If oModuleList.Count > 0 Then
                lboModule.DataSource = oModuleList
                lboModule.DisplayMember = "NameCount"
                lboModule.ValueMember = "Key"
                mnuModuleEdit.Visible = True
            End If
            Updating = False
            BindQuestionList()
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
            Updating = False
            lboModule.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Binds the module's own Questions collection rather than a copy. AddQuestion and
    ''' DeleteQuestion change that collection and then rebind, so the list shows their changes.
    ''' Binding a non-empty list leaves its first item selected, so BindCurrentQuestion then shows
    ''' the first question.
    ''' </summary>
    Private Sub BindQuestionList()
        lboQuestion.BeginUpdate()
        Updating = True
        Try
            lboQuestion.DataSource = Nothing
            If Not CurrentModule Is Nothing Then
                lboQuestion.DataSource = CurrentModule.Questions
                If CurrentModule.Questions.Count > 0 Then
                    lboQuestion.DisplayMember = "Question"
                    mnuQuestionDelete.Visible = True
                End If
            Else
                mnuQuestionDelete.Visible = False
            End If
            Updating = False
            BindCurrentQuestion()
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
            Updating = False
            lboQuestion.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' With a question selected, it hides the add buttons and shows the editor. It copies each
    ''' stored value into its control, sets media tooltips, adjusts the layout for the question type
    ''' and hands the question to the answer control. With no question it hides everything through
    ''' ClearAll.
    ''' </summary>
    Private Sub BindCurrentQuestion()
        Try
            If Not CurrentQuestion Is Nothing Then
                btnAddModule.Visible = False
                btnAddQuestion.Visible = False

                gbQuestion.Enabled = True
                cboType.Enabled = True
                nudQuestionFont.Enabled = True
                btnPicture.Enabled = True
                btnAudio.Enabled = True
                btnVideo.Enabled = True

                gbHints.Visible = True

                gbQuestion.Text = "Question"
                gbQuestion.Visible = True
                txtQuestion.Visible = True
                lblType.Visible = True
                cboType.Visible = True
                lblQuestionFont.Visible = True
                nudQuestionFont.Visible = True
                ' The rotate checkbox starts hidden here. The Select Case below shows it again
                ' only for MultipleChoice and MultiplePictures.
                chkAnswersRotate.Visible = False
                btnPicture.Visible = True
                btnAudio.Visible = True
                btnVideo.Visible = False

                gbAnswers.Visible = True
                gbHints.Visible = True

                txtQuestion.Text = CurrentQuestion.Question
                txtQuestion.Enabled = True

                ' The combo's items follow the enum order starting at 1. For example, a Type of 1
                ' selects index 0, and cboType_SelectedIndexChanged adds 1 back. That handler
                ' fires here but changes nothing, because the type already matches.
                cboType.SelectedIndex = CurrentQuestion.Type - 1
                cboType.Enabled = True
                ' NumericUpDown throws when FontSize lies outside its Minimum..Maximum, and the
                ' outer Catch reports it. The ValueChanged event raised here does not save,
                ' because the value equals FontSize.
                nudQuestionFont.Value = CurrentQuestion.FontSize
                nudQuestionFont.Enabled = True

                ' The CheckedChanged event raised by this assignment does not save, because the
                ' value equals AnswersRotate.
                chkAnswersRotate.Checked = CurrentQuestion.AnswersRotate
                chkAnswersRotate.Enabled = True

                txtHint1.Text = CurrentQuestion.TextHint1
                txtHint1.Enabled = True
                txtHint2.Text = CurrentQuestion.TextHint2
                txtHint2.Enabled = True
                txtHint3.Text = CurrentQuestion.TextHint3
                txtHint3.Enabled = True
                txtWeb.Text = CurrentQuestion.WebHint
                txtWeb.Enabled = True

                ' The media and hint fields are treated as non-null strings. A stored file name
                ' becomes the tooltip, and the view button appears only when a picture is set.
                If CurrentQuestion.PictureFile.Length > 0 Then
                    SetToolTip(btnPicture, CurrentQuestion.PictureFile)
                    btnViewPicture.Visible = True
                Else
                    SetToolTip(btnPicture, "Click here to add a Picture File to this question.")
                    btnViewPicture.Visible = False
                End If
                If CurrentQuestion.AudioFile.Length > 0 Then
                    SetToolTip(btnAudio, CurrentQuestion.AudioFile)
                    btnListenAudio.Visible = True
                Else
                    SetToolTip(btnAudio, "Click here to add a Audio to this question.")
                    btnListenAudio.Visible = False
                End If
                If CurrentQuestion.VideoFile.Length > 0 Then
                    SetToolTip(btnVideo, CurrentQuestion.VideoFile)
                Else
                    SetToolTip(btnVideo, "Click here to add Video to this question.")
                    btnWatchMovie.Visible = False
                End If

                If CurrentQuestion.PictureHint.Length > 0 Then
                    SetToolTip(btnHintPicture, CurrentQuestion.PictureHint)
                Else
                    SetToolTip(btnHintPicture, "Click here to add a Hint Picture to this question.")
                End If
                If CurrentQuestion.AudioHint.Length > 0 Then
                    SetToolTip(btnHintAudio, CurrentQuestion.AudioHint)
                Else
                    SetToolTip(btnHintAudio, "Click here to add an Audio Hint to this question.")
                End If
                If CurrentQuestion.VideoHint.Length > 0 Then
                    SetToolTip(btnHintVideo, CurrentQuestion.VideoHint)
                Else
                    SetToolTip(btnHintVideo, "Click here to add a Video Hint to this question.")
                End If


                ' Spelling questions relabel the group as "Word" and hide the font controls.
                ' Question types without a Case keep the defaults set above.
                Select Case CurrentQuestion.Type
                    Case Question.QuestionType.MultipleChoice
                        chkAnswersRotate.Visible = True
                    Case Question.QuestionType.Spelling
                        gbQuestion.Text = "Word"
                        lblQuestionFont.Visible = False
                        nudQuestionFont.Visible = False
                    Case Question.QuestionType.MultiplePictures
                        chkAnswersRotate.Visible = True
                End Select


                If Not CurrentModule Is Nothing Then
                    AnswerControlIn1.ModuleVer = CurrentModule
                End If
                ' AutoSave is off only while Question is assigned. The inner Finally turns it back
                ' on even if the assignment throws, before the outer Catch runs.
                AnswerControlIn1.AutoSave = False
                Try
                    AnswerControlIn1.Question = CurrentQuestion
                Finally
                    AnswerControlIn1.AutoSave = True
                End Try
            Else
                ClearAll()
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' There is no Catch here, so an exception from Save reaches the caller. Handlers with a Catch
    ''' report it through HandleError; the others let it escape the event. Every edit calls this
    ''' method, so each change writes the whole module immediately.
    ''' </summary>
    Private Sub SaveModule()
        Try


            If Not CurrentModule Is Nothing Then

                CurrentModule.Save()


            End If

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Hides the question and hint controls and detaches the answer control, but leaves the text in
    ''' the boxes unchanged. The Visible checks in the txtQuestion handlers rely on this. The add
    ''' buttons come back so a module or question can be created.
    ''' </summary>
    Private Sub ClearAll()
        Try
            mnuQuestionDelete.Visible = False
            gbQuestion.Visible = False
            txtQuestion.Visible = False
            lblType.Visible = False
            cboType.Visible = False
            lblQuestionFont.Visible = False
            nudQuestionFont.Visible = False
            chkAnswersRotate.Visible = False
            btnPicture.Visible = False
            btnAudio.Visible = False
            btnVideo.Visible = False

            gbHints.Visible = False

            AnswerControlIn1.ModuleVer = Nothing

            btnAddModule.Visible = True
            btnAddQuestion.Visible = True

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the box, so a blank question cannot be left while the editor
    ''' is shown. ValAll applies the same blank check and message.
    ''' </summary>
    Private Sub txtQuestion_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtQuestion.Validating
        Try
            ' Only a shown question is checked: Mono's Close validates every control, hidden ones too.
            If txtQuestion.Visible AndAlso txtQuestion.Text.Trim.Length = 0 Then
                MessageBox.Show("The question cannot be left blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtQuestion.Focus()
                e.Cancel = True
            End If
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' After the text is stored, the question list is rebound so its entry shows the new wording.
    ''' Rebinding selects the first item, so the old index is restored afterwards. For example,
    ''' after editing the third question, iSelected is 2, rebinding selects 0, and setting 2 fires
    ''' lboQuestion_SelectedIndexChanged, which shows that question again before the save.
    ''' </summary>
    Private Sub txtQuestion_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuestion.Validated
        Try
            ' A hidden box keeps the text of a question that is no longer shown, such as one of a
            ' deleted topic; Mono validates it too.
            If txtQuestion.Visible AndAlso txtQuestion.Text.Trim.Length > 0 Then
                ' A visible box means BindCurrentQuestion showed a question, so CurrentQuestion is
                ' set here.
                CurrentQuestion.Question = txtQuestion.Text
                Dim iSelected As Integer = lboQuestion.SelectedIndex
                BindQuestionList()
                lboQuestion.SelectedIndex = iSelected
                SaveModule()
            End If
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The new index is mapped back to the enum by adding 1, so index 0 gives value 1. Nothing
    ''' happens when the type is unchanged, which covers the event raised by BindCurrentQuestion.
    ''' Otherwise the editor is laid out again for the new type, the answer control is refreshed and
    ''' the module is saved.
    ''' </summary>
    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        Try
            Dim nType As Question.QuestionType = CType(cboType.SelectedIndex + 1, Question.QuestionType)

            If nType <> CurrentQuestion.Type Then
                CurrentQuestion.Type = nType
                If nType = Question.QuestionType.MultipleChoice Then
                    Dim answers As AnswerList = CurrentQuestion.Answers
                    Dim Answer As Answer

                    ' A MultipleChoice question is given one placeholder answer marked correct. An
                    ' existing first answer is overwritten with the placeholder text and its fun
                    ' fact is cleared. Any other answers keep their values.
                    If answers.Count = 0 Then
                        Answer = New Answer("New Answer Here")
                        answers.Add(Answer)
                    Else
                        Answer = answers(0)
                        Answer.Answer = "New Answer Here"
                    End If
                    Answer.FunFact = ""
                    Answer.CorrectAnswer = True
                End If
                BindCurrentQuestion()
                AnswerControlIn1.UpdateControl()

                SaveModule()
            End If
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The comparison skips saving when binding sets the stored value. Convert.ToByte throws
    ''' OverflowException for values outside 0..255, which HandleError reports.
    ''' </summary>
    Private Sub nudQuestionFont_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudQuestionFont.ValueChanged
        Try
            If CurrentQuestion Is Nothing Then Exit Sub
            If nudQuestionFont.Value <> CurrentQuestion.FontSize Then
                CurrentQuestion.FontSize = System.Convert.ToByte(nudQuestionFont.Value)
                SaveModule()
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Saves only on a real change, so the CheckedChanged raised during binding does not write the
    ''' module.
    ''' </summary>
    Private Sub chkAnswersRotate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAnswersRotate.CheckedChanged
        Try

            If CurrentQuestion Is Nothing Then Exit Sub
            If chkAnswersRotate.Checked <> CurrentQuestion.AnswersRotate Then
                CurrentQuestion.AnswersRotate = chkAnswersRotate.Checked
                SaveModule()
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Only non-blank text is stored. Clearing the box leaves the old TextHint1 on the question,
    ''' and the next bind shows it again. The other hint handlers below follow the same rule.
    ''' </summary>
    Private Sub txtHint1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHint1.Validated
        Try
            If CurrentQuestion Is Nothing Then Exit Sub
            If txtHint1.Text.Trim.Length > 0 Then
                If txtHint1.Text <> CurrentQuestion.TextHint1 Then
                    CurrentQuestion.TextHint1 = txtHint1.Text
                    SaveModule()
                End If
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    Private Sub txtHint2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHint2.Validated
        Try
            If CurrentQuestion Is Nothing Then Exit Sub
            If txtHint2.Text.Trim.Length > 0 Then
                If txtHint2.Text <> CurrentQuestion.TextHint2 Then
                    CurrentQuestion.TextHint2 = txtHint2.Text
                    SaveModule()
                End If
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    Private Sub txtHint3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHint3.Validated
        Try
            If CurrentQuestion Is Nothing Then Exit Sub
            If txtHint3.Text.Trim.Length > 0 Then
                If txtHint3.Text <> CurrentQuestion.TextHint3 Then
                    CurrentQuestion.TextHint3 = txtHint3.Text
                    SaveModule()
                End If
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as the text hints: a blank box never replaces a stored WebHint.
    ''' </summary>
    Private Sub txtWeb_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWeb.Validated
        Try
            If CurrentQuestion Is Nothing Then Exit Sub
            If txtWeb.Text.Trim.Length > 0 Then
                If txtWeb.Text <> CurrentQuestion.WebHint Then
                    CurrentQuestion.WebHint = txtWeb.Text
                    SaveModule()
                End If
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all six media buttons. The sender chooses the file filter, the module
    ''' subfolder and the name preselected in the dialog. After a file is chosen,
    ''' CurrentModule.CopyFile copies it into that subfolder, and only the bare file name is stored
    ''' on the question. For example, choosing a file ending in cat.jpg through btnPicture copies it
    ''' into "Images" and stores "cat.jpg".
    ''' </summary>
    Private Sub btnPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPicture.Click, btnAudio.Click, btnVideo.Click, btnHintAudio.Click, btnHintPicture.Click, btnHintVideo.Click
        Try
            Dim sCurrentFileName As String
            Dim sModuleName As String = CurrentModule.Name
            Dim sPictureFilter As String = "Image Files (*.jpg;*.gif;*.bmp;*.swf)|*.jpg;*.gif;*.bmp;*.swf"
            Dim sSoundFilter As String = "Sound Files (*.wav;*.swf)|*.wav;*.swf"
            Dim sVideoFilter As String = "Video Files (*.swf)|*.swf"
            Dim sFilter As String
            Dim sImageFolder As String
            If sender Is btnPicture Or sender Is btnHintPicture Then
                sFilter = sPictureFilter
                sImageFolder = "Images"
                If sender Is btnPicture Then
                    sCurrentFileName = CurrentQuestion.PictureFile
                Else
                    sCurrentFileName = CurrentQuestion.PictureHint
                End If
            ElseIf sender Is btnAudio Or sender Is btnHintAudio Then
                sFilter = sSoundFilter
                sImageFolder = "Audio"
                If sender Is btnAudio Then
                    sCurrentFileName = CurrentQuestion.AudioFile
                Else
                    sCurrentFileName = CurrentQuestion.AudioHint
                End If
            ElseIf sender Is btnVideo Or sender Is btnHintVideo Then
                sFilter = sVideoFilter
                sImageFolder = "Video"
                If sender Is btnVideo Then
                    sCurrentFileName = CurrentQuestion.VideoFile
                Else
                    sCurrentFileName = CurrentQuestion.VideoHint
                End If
            End If
            ' A filter string is a description followed by "|" and the patterns, which the dialog
            ' shows in its file type list.
            dlgOpenFile.Filter = sFilter
            dlgOpenFile.FileName = sCurrentFileName
            If dlgOpenFile.ShowDialog() = DialogResult.OK Then
                If dlgOpenFile.FileName.Trim.Length > 0 Then
                    CurrentModule.CopyFile(dlgOpenFile.FileName, sImageFolder)
                    sCurrentFileName = Path.GetFileName(dlgOpenFile.FileName)
                    ' This match uses the designer's control names, so renaming a button also
                    ' means changing the Case string. An unmatched name copies the file but sets
                    ' no field.
                    Select Case CType(sender, Button).Name
                        Case "btnPicture"
                            CurrentQuestion.PictureFile = sCurrentFileName
                            btnViewPicture.Visible = True
                        Case "btnAudio"
                            CurrentQuestion.AudioFile = sCurrentFileName
                            btnListenAudio.Visible = True
                        Case "btnVideo"
                            CurrentQuestion.VideoFile = sCurrentFileName
                        Case "btnHintPicture"
                            CurrentQuestion.PictureHint = sCurrentFileName
                        Case "btnHintAudio"
                            CurrentQuestion.AudioHint = sCurrentFileName
                        Case "btnHintVideo"
                            CurrentQuestion.VideoHint = sCurrentFileName
                    End Select
                    SaveModule()
                    SetToolTip(sender, sCurrentFileName)
                End If
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' An empty name falls back to a generic prompt. The sender is passed as Object and converted
    ''' to the Control that ToolTip.SetToolTip needs, so it must be a control.
    ''' </summary>
    Private Sub SetToolTip(ByVal sender As Object, ByVal sToolTip As String)
        If sToolTip.Length > 0 Then
            ttpToolTip.SetToolTip(sender, sToolTip)
        Else
            ttpToolTip.SetToolTip(sender, "Click HERE to select a file")
        End If
    End Sub

    ''' <summary>
    ''' Opens the index of the help file whose path fclsBuilder_Load set.
    ''' </summary>
    Private Sub mnuHelpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpIndex.Click
        Try
            Help.ShowHelpIndex(Me, hlpProvider.HelpNamespace)
        Finally
        End Try
    End Sub

    Private Sub mnuHelpSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpSearch.Click
        Try
            ' HelpNavigator.Find with an empty keyword opens the help file's search page without a
            ' search term.
            Help.ShowHelp(Me, hlpProvider.HelpNamespace, HelpNavigator.Find, "")
        Finally
        End Try
    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        Try
            Help.ShowHelp(Me, hlpProvider.HelpNamespace)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The stored value is only a file name, so the module resolves it to a full path. A missing
    ''' file is ignored without a message. The viewer is disposed explicitly because a form shown
    ''' with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub btnViewPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewPicture.Click
        Try
            If CurrentQuestion.PictureFile.Length > 0 Then
                Dim sFilePath As String = CurrentModule.GetImageFilePath(CurrentQuestion.PictureFile)
                If File.Exists(sFilePath) Then
                    Dim fclsViewPicture As New fclsViewPicture(sFilePath)
                    fclsViewPicture.ShowDialog()
                    fclsViewPicture.Dispose()
                    fclsViewPicture = Nothing
                End If
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The Flash check comes first because the sound filter accepts .swf files. Those play through
    ''' the flash control, while other audio goes to SoundClass. A file that is neither does
    ''' nothing.
    ''' </summary>
    Private Sub btnListenAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListenAudio.Click
        Try
            If CurrentQuestion.AudioFile.Length > 0 Then
                Dim sFilePath As String = CurrentModule.GetAudioFilePath(CurrentQuestion.AudioFile)
                If File.Exists(sFilePath) Then
                    If MMFile.IsFlash(sFilePath) Then
                        flash.LoadMovie(0, sFilePath)
                        flash.Play()
                    ElseIf MMFile.IsAudio(sFilePath) Then
                        SoundClass.PlaySoundFile(sFilePath)

                    End If

                End If
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Try

            Dim fclsAbout As New fclsAbout(False)
            fclsAbout.ShowDialog()
            fclsAbout = Nothing
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' This form stays hidden while the new module is edited. The module list is rebound from
    ''' storage afterwards, so the new module appears only if that listing for the category returns
    ''' it.
    ''' </summary>
    Private Sub mnuModuleAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModuleAdd.Click
        Try
            Dim oModule As New ModuleVer(ModuleVer.DefaultName, CurrentCategory.Id)
            Dim fclsModules As New fclsModules(oModule)
            Me.Hide()
            fclsModules.ShowDialog()
            BindModuleList()
            Me.Show()
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Downloaded modules cannot be edited. With no module selected, reading IsDownload throws and
    ''' HandleError reports it.
    ''' </summary>
    Private Sub mnuModuleEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModuleEdit.Click
        Try
            If Not CurrentModule.IsDownload Then
                Dim fclsModules As New fclsModules(CurrentModule)
                Me.Hide()
                fclsModules.ShowDialog()
                BindModuleList()
                Me.Show()
            Else
                MessageBox.Show("This " & ModuleName & " has been downloaded. You can not edit it.", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    Private Sub mnuQuestionAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuestionAdd.Click
        AddQuestion()
    End Sub

    ''' <summary>
    ''' The module list is rebound so its display text reflects the new question. Rebinding selects
    ''' the first module and resets scrolling, so TopIndex and the module are restored. Because
    ''' Updating is already False after BindModuleList, restoring the module fires
    ''' lboModule_SelectedIndexChanged and rebinds the questions. Selecting the new question then
    ''' fires the handler that shows it in the editor. Finally, one placeholder answer is ensured
    ''' and the module is saved.
    ''' </summary>
    Private Sub AddQuestion()
        Try
            Updating = True
            Dim oQuestion As New Question("NEW QUESTION HERE")
            CurrentModule.Questions.Add(oQuestion)
            Dim topIndex As Integer = lboModule.TopIndex
            Dim oCurrentModule As ModuleVer = CurrentModule
            BindModuleList()
            lboModule.TopIndex = topIndex
            CurrentModule = oCurrentModule
            CurrentQuestion = oQuestion
            txtQuestion.Text = CurrentQuestion.Question
            If CurrentQuestion.Answers.Count = 0 Then
                CurrentQuestion.Answers.Add(New Answer("New Answer Here"))
            End If
            AnswerControlIn1.DisplayAnswers()
            txtQuestion.Focus()
            SaveModule()
            mnuQuestionDelete.Visible = True
            Updating = False
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
            Updating = False
        End Try
    End Sub


    Private Sub mnuQuestionDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuQuestionDelete.Click
        DeleteQuestion()
    End Sub

    ''' <summary>
    ''' Removes the selected question from the module's collection and rebinds, restoring the module
    ''' list's scroll position and selected module the same way AddQuestion does. When the module
    ''' has no questions left, the media tooltips are reset and the editor is hidden. The module is
    ''' saved in either case.
    ''' </summary>
    Private Sub DeleteQuestion()
        Try

            Dim oQuestion As Question = CurrentQuestion
            CurrentQuestion = Nothing
            CurrentModule.Questions.Remove(oQuestion)
            MessageBox.Show("Deleted: " & oQuestion.Question, AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim oCurrentModule As ModuleVer = CurrentModule
            Dim topIndex As Integer = lboModule.TopIndex
            BindModuleList()
            lboModule.TopIndex = topIndex
            CurrentModule = oCurrentModule
            If CurrentModule.Questions.Count = 0 Then
                SetToolTip(btnPicture, "Click here to add a Picture File to this question.")
                SetToolTip(btnAudio, "Click here to add an Audio File to this question.")
                SetToolTip(btnVideo, "Click here to add a Video File to this question.")
                ClearAll()
            End If
            SaveModule()
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Close raises Closing, which saves the current module.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Try
            Me.Close()
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The test builder runs modally while this form is hidden, and this form reappears when it
    ''' closes.
    ''' </summary>
    Private Sub mnuTestCreator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestCreator.Click
        Try
            Me.Hide()
            Dim fclsTestBuilder As New fclsTestBuilder
            fclsTestBuilder.ShowDialog()
            Me.Show()
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    Private Sub btnAddModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddModule.Click
        Try
            mnuModuleAdd_Click(sender, e)
        Finally
        End Try
    End Sub

    Private Sub btnAddQuestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddQuestion.Click
        AddQuestion()
    End Sub

    ''' <summary>
    ''' Skipped while a Bind method rebinds the list, so selections made by binding do not rebind
    ''' the editor a second time.
    ''' </summary>
    Private Sub lboQuestion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboQuestion.SelectedIndexChanged
        Try
            If Updating Then Exit Sub
            BindCurrentQuestion()
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Skipped while BindCategoryCombo sets up the combo, which calls BindModuleList itself.
    ''' </summary>
    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged
        Try
            If Updating Then Exit Sub
            BindModuleList()
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Skipped while BindModuleList rebinds, which calls BindQuestionList itself.
    ''' </summary>
    Private Sub lboModule_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboModule.SelectedIndexChanged

        Try
            If Updating Then Exit Sub
            BindQuestionList()
        Catch exp As Exception
            HandleError(exp, "Error")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Returns False for a blank question, or for a font size whose text, read by Val, lies outside
    ''' 8..14. The bounds are included: 8 and 14 pass and 15 fails. Non-numeric text reads as 0 and
    ''' fails.
    ''' </summary>
    Public Function ValAll() As Boolean
        Try
            ValAll = True
            If txtQuestion.Text.Trim.Length = 0 Then
                MessageBox.Show("The question cannot be left blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ValAll = False
            ElseIf Val(nudQuestionFont.Text) > 14 Or Val(nudQuestionFont.Text) < 8 Then
                MessageBox.Show("Font size should be less than 14 and more than 8.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ValAll = False
            End If
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Only warns; e.Cancel is not set, so focus can still leave the box. The range is the same one
    ''' ValAll checks.
    ''' </summary>
    Private Sub nudQuestionFont_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudQuestionFont.Validating
        Try
            If Val(nudQuestionFont.Text) > 14 Or Val(nudQuestionFont.Text) < 8 Then
                MessageBox.Show("Font size should be less than 14 and more than 8.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally
        End Try
    End Sub

    Private Sub txtHint1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtHint1.Validating
        Try
        Finally
        End Try
    End Sub

    Private Sub txtHint2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtHint2.Validating
        Try
        Finally
        End Try
    End Sub

    Private Sub txtHint3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtHint3.Validating
        Try
        Finally
        End Try
    End Sub

    Private Sub mnuDeleteUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteUnit.Click
        DeleteCurrentModule()
    End Sub

    ''' <summary>
    ''' This handler gets the Delete key only when the form itself receives key events, which
    ''' depends on KeyPreview and on which control has focus.
    ''' </summary>
    Private Sub fclsBuilder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteCurrentModule()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing without a selected module, and deletes only after a Yes answer. The rebind
    ''' afterwards drops the deleted module from the list and rebinds its questions.
    ''' </summary>
    Protected Sub DeleteCurrentModule()
        If Not CurrentModule Is Nothing Then
            Dim result As DialogResult
            result = MessageBox.Show("Are you sure you want to delete this " & ModuleName & "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                ' Keeps the list from repainting until the delete and the rebind have both
                ' finished. The Finally ends the update even when either one fails.
                lboModule.BeginUpdate()
                Try
                    CurrentModule.Delete()
                    BindModuleList()
                    MessageBox.Show("The " & ModuleName & " was deleted.", "Deleted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch exp As Exception
                    HandleError(exp, "Error")
                    MessageBox.Show("There was an error deleting the " & ModuleName & ".  Check the error log in your documents directory for more information.", "Delete Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    lboModule.EndUpdate()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the Delete key remove the module while the module list has focus.
    ''' </summary>
    Private Sub lboModule_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lboModule.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteCurrentModule()
        End If
    End Sub

    ''' <summary>
    ''' Saves before closing. Closing then saves the same module again.
    ''' </summary>
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        If Not CurrentModule Is Nothing Then
            CurrentModule.Save()
        End If
        Me.Close()
    End Sub


    ''' <summary>
    ''' Saves whenever the form closes, including through the title bar, so edits reach storage even
    ''' without Done or Exit.
    ''' </summary>
    Private Sub fclsBuilder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not CurrentModule Is Nothing Then
            CurrentModule.Save()
        End If
    End Sub

#End Region

End Class
End Namespace
