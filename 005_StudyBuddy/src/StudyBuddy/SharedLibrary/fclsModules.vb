' A Windows Forms editor for a single ModuleVer. The module passed to the constructor is kept in
' currentModule. Load builds the prompt labels, binds the lookup lists and the organization combo,
' and copies the module's fields into the controls. From then on, Validated and CheckedChanged
' handlers write edits straight back into the module, while the Leave handlers only warn. Done
' runs ValAll and then Close. OnClosing runs its own checks and saves, but it skips the checks and
' the save once DeleteCurrentModule has set currentModule to Nothing.
Imports StudyBuddy.BusinessLogic

Namespace StudyBuddy.SharedLibrary
Public Class fclsModules

#Region "Member Variables"

    ''' <summary>
    ''' The module being edited. It is Nothing when the form is built with the parameterless
    ''' constructor or after a successful delete. OnClosing, MarkSelections, ValidateChildren and
    ''' the list box handlers test for Nothing before using it.
    ''' </summary>
    Private currentModule As ModuleVer

#End Region

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The module has to be stored here, before Load runs, because Load reads every field from it.
    ''' </summary>
    Public Sub New(ByVal mdl As ModuleVer)

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        currentModule = mdl
        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Form Events"
    ''' <summary>
    ''' The labels are filled first, then LoadTables runs, and only after that are the text boxes
    ''' and check boxes copied from the module. Any exception is sent to HandleError, so the form
    ''' still opens with whatever had been filled in before the failure.
    ''' </summary>
    Private Sub fclsModules_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = AppName & " - Edit " & ModuleName
            ' This placeholder description is replaced by the module's own description a few lines
            ' further down.
            txtModuleDesc.Text = "This is a description of the " & ModuleName & ".  The " & ModuleName & " description is multiline to accomodate a longer description."
            Label5.Text = "Specify the selection criteria to be used when searching for the " & ModuleName & "."
            Label12.Text = "This is a preview of the default picture for the " & ModuleName & "."
            Label6.Text = "Check this box to allow the " & ModuleName & " to be given away for free."
            Label4.Text = "Select this checkbox to allow the " & ModuleName & " to be assigned with questions in random order."
            Label9.Text = "Select an organization for this " & ModuleName & "."
            Label3.Text = "Enter the " & ModuleName & " author's email address."
            Label2.Text = "Enter the " & ModuleName & " author's name."
            Label1.Text = "Enter a description for the " & ModuleName & "."
            Label8.Text = "Enter a name for this " & ModuleName & "."
            Label7.Text = "Check this box to make the " & ModuleName & " available to the general public."
            Label10.Text = "Check this box to allow the " & ModuleName & " to be downloaded."
            Label11.Text = "Click the Picture button to select a default picture for the " & ModuleName & "."
            Label13.Text = "Click the Delete button to delete this " & ModuleName & "."
            ModuleInfo.Text = ModuleName & " Information"
            LoadTables()
            txtModuleName.Text = currentModule.Name
            txtModuleDesc.Text = currentModule.Description
            txtCreator.Text = currentModule.Creator
            txtEmail.Text = currentModule.Email
            ' Setting Checked here raises the CheckedChanged handlers, which write the same values
            ' back into the module.
            chkAllowRandom.Checked = currentModule.QuestionsRotate
            chkFree.Checked = currentModule.Free
            chkGeneralPublic.Checked = currentModule.GeneralPublic
            ' The preview is shown only when the module already has a picture path; a new module
            ' with an empty Picture keeps a blank preview.
            If currentModule.Picture.Length > 0 Then
                DisplayPicture()
            End If
            ' The display and value members are set before DataSource, so the items are bound by
            ' Name and Id from the start.
            cboOrganization.DisplayMember = "Name"
            cboOrganization.ValueMember = "Id"
            cboOrganization.DataSource = Organization.All
            cboOrganization.SelectedValue = currentModule.OrganizationId
            ' When OrganizationId matches no organization, the selection stays at -1 and the box
            ' just shows the text "General Public".
            If cboOrganization.SelectedIndex = -1 Then
                cboOrganization.Text = "General Public"
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Binds each of the five lookup list boxes to the All collection of its type, showing one
    ''' field and keeping Id as the value. MarkSelections runs only after all five lists are bound,
    ''' so it can mark items in every list.
    ''' </summary>
    Public Sub LoadTables()
        Try
            lboLanguage.DataSource = Language.All
            lboLanguage.DisplayMember = "Language"
            lboLanguage.ValueMember = "Id"
            lboRegion.DataSource = NewRegion.All
            lboRegion.DisplayMember = "Region"
            lboRegion.ValueMember = "Id"
            lboCategory.DataSource = Category.All
            lboCategory.DisplayMember = "Name"
            lboCategory.ValueMember = "Id"
            lboLevel.DataSource = Level.All
            lboLevel.DisplayMember = "Grade"
            lboLevel.ValueMember = "Id"
            lboType.DataSource = Types.All
            lboType.DisplayMember = "Type"
            lboType.ValueMember = "Id"
            MarkSelections()
        Catch ex As Exception
            HandleError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing when no module is loaded. Otherwise it passes each list box, together with the
    ''' module's matching collection, to SetListBox.
    ''' </summary>
    Protected Overrides Sub MarkSelections()
        Try
            If currentModule Is Nothing Then
                Exit Sub
            End If
            SetListBox(lboLanguage, currentModule.Languages)
            SetListBox(lboRegion, currentModule.Regions)
            SetListBox(lboCategory, currentModule.Categories)
            SetListBox(lboLevel, currentModule.Levels)
            SetListBox(lboType, currentModule.Types)
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' The dialog offers only .bmp, .jpg, .gif and .swf files. The module is changed only when the
    ''' user presses OK and the chosen file name is not blank, and then the preview is refreshed
    ''' from the module.
    ''' </summary>
    Private Sub btnLoadDefaultPicture_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoadDefaultPicture.Click
        Try
            dlgOpenFile.Filter = "Image Files (*.bmp;*.jpg;*.gif;*.swf)|*.bmp;*.jpg;*.gif;*.swf"

            If dlgOpenFile.ShowDialog = DialogResult.OK AndAlso dlgOpenFile.FileName.Trim.Length > 0 Then
                currentModule.SetDefaultPictureFile(dlgOpenFile.FileName)

                DisplayPicture()
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub
    ''' <summary>
    ''' Exactly one of the two preview controls is visible. A Flash default image is loaded into
    ''' layer 0 of the flash control and played; any other image goes into picDefault.
    ''' </summary>
    Private Sub DisplayPicture()
        Try

            If currentModule.IsDefImageFlash Then


                flash.LoadMovie(0, currentModule.DefaultImageFileName)
                flash.Visible = True

                picDefault.Visible = False
                flash.Play()

            Else
                picDefault.Image = currentModule.DefaultImage
                flash.Visible = False
                picDefault.Visible = True

            End If

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' These are warnings only and do not keep the focus in the box. The two tests are independent
    ''' and use the trimmed length: 100 characters gets no warning, while 101 does.
    ''' </summary>
    Private Sub txtModuleName_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtModuleName.Leave
        If Trim(txtModuleName.Text).Length < 1 Then
            MessageBox.Show("Please enter a " & ModuleName & " Name", AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        If Trim(txtModuleName.Text).Length > 100 Then
            MessageBox.Show("" & ModuleName & " Name should be less than 100 character", AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' A blank name, or the placeholder ModuleVer.DefaultName, leaves the module's name unchanged.
    ''' Other text is stored untrimmed.
    ''' </summary>
    Private Sub txtModuleName_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtModuleName.Validated
        If Trim(txtModuleName.Text).Length > 0 AndAlso txtModuleName.Text <> ModuleVer.DefaultName Then
            currentModule.Name = txtModuleName.Text
        End If
    End Sub

    ''' <summary>
    ''' A blank description is never written, so the module keeps its previous description.
    ''' </summary>
    Private Sub txtModuleDesc_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtModuleDesc.Validated
        If Trim(txtModuleDesc.Text).Length > 0 Then
            currentModule.Description = txtModuleDesc.Text
        End If
    End Sub
    ''' <summary>
    ''' As with the description, a blank creator leaves the stored value in place.
    ''' </summary>
    Private Sub txtCreator_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtCreator.Validated
        If Trim(txtCreator.Text).Length > 0 Then
            currentModule.Creator = txtCreator.Text
        End If
    End Sub
    ''' <summary>
    ''' Check boxes write to the module as soon as they change, with no validation step.
    ''' </summary>
    Private Sub chkAllowRandom_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAllowRandom.CheckedChanged
        currentModule.QuestionsRotate = chkAllowRandom.Checked
    End Sub
    Private Sub chkFree_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFree.CheckedChanged
        currentModule.Free = chkFree.Checked
    End Sub
    Private Sub chkGeneralPublic_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkGeneralPublic.CheckedChanged
        currentModule.GeneralPublic = chkGeneralPublic.Checked
    End Sub
    ''' <summary>
    ''' The two checks are independent. An empty box shows both messages, because Emailvalidate("")
    ''' also fails: InStr finds no "@" and returns 0.
    ''' </summary>
    Private Sub txtEmail_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtEmail.Leave
        Try
            If Trim(txtEmail.Text).Length = 0 Then
                MessageBox.Show("Email address may not be left blank")
            End If
            'Check to see if the email is a valid format.
            If Emailvalidate(txtEmail.Text) = False Then
                MessageBox.Show("Email Address Invalid.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' The module is updated only when the trimmed text is not blank and differs from the stored
    ''' email, so clearing the box keeps the old address.
    ''' </summary>
    Private Sub txtEmail_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtEmail.Validated
        Try
            If Trim(txtEmail.Text).Length > 0 AndAlso txtEmail.Text <> currentModule.Email Then
                currentModule.Email = txtEmail.Text
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub
    ''' <summary>
    ''' This method has no Handles clause, so it runs only if it is attached somewhere else. When it
    ''' runs, it does the same thing as the Delete button.
    ''' </summary>
    Private Sub mnuModuleDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DeleteCurrentModule()
    End Sub

    ''' <summary>
    ''' The name is copied first because currentModule is set to Nothing after the delete, yet the
    ''' messages still need the name. If Delete throws, the inner Catch reports the error,
    ''' currentModule stays set, and the form stays open.
    ''' </summary>
    Private Sub DeleteCurrentModule()
        Try
            Dim modName As String = currentModule.Name
            If MessageBox.Show("Are you sure you want to delete this " & modName & "?", "Confirm Delete", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                Try
                    picDefault.Image = Nothing

                    currentModule.Delete()
                    ' This must happen before Close. Otherwise OnClosing would run its checks and
                    ' call Save on the module that was just deleted.
                    currentModule = Nothing
                    MessageBox.Show(modName & " has been deleted.", "" & modName & " Deleted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                Catch ex As Exception
                    MessageBox.Show("There was an error deleting the " & modName & ".  " _
                                        & ex.Message & ".  Please try again later.", _
                                        "" & modName & " not deleted", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try
            Else
                ' On Cancel the module is left untouched and the form stays open.
                MessageBox.Show("The " & modName & " was not be deleted.", "" & modName & " not deleted", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: the name text, then the module's Picture, then the module's
    ''' Email. The first one that fails shows a message, moves the focus to the matching control and
    ''' cancels the close. Save runs only when all three pass. The email check looks at the module
    ''' rather than the text box, so a box cleared by the user still passes if the module already
    ''' holds an address.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If Not currentModule Is Nothing Then
            If txtModuleName.Text = ModuleVer.DefaultName Then
                MessageBox.Show("Please enter a valid " & ModuleName & " name", AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtModuleName.Focus()
                e.Cancel = True
            ElseIf currentModule.Picture.Trim.Length = 0 Then
                MessageBox.Show("Please select a default picture for this " & ModuleName & ".", AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btnLoadDefaultPicture.Focus()
                e.Cancel = True
            ElseIf currentModule.Email.Trim.Length = 0 Then
                MessageBox.Show("Please enter an email address.", AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtEmail.Focus()
                e.Cancel = True
            Else
                currentModule.Save()
            End If
        End If

    End Sub

    ' Mono's Close validates every box, whose handlers write into currentModule; after a delete
    ' there is none, so nothing is validated.
    Public Overrides Function ValidateChildren() As Boolean
        Return currentModule Is Nothing OrElse MyBase.ValidateChildren()
    End Function

    Private Sub cboOrganization_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboOrganization.SelectedIndexChanged
        Try
            ' SelectedValue holds the Id because ValueMember is "Id". The binding in Load changes
            ' the selection too, and is ignored like the lists' changes.
            If Not IsIgnoreIndexChanged AndAlso cboOrganization.SelectedValue <> currentModule.OrganizationId Then

                ' SelectedValue is an Object holding the bound Id, so it is converted to Integer
                ' before being stored.
                currentModule.OrganizationId = CType(cboOrganization.SelectedValue, Integer)
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    Private Sub lboLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboLevel.SelectedIndexChanged
        Try
            ' And evaluates both operands, but both are plain tests with no side effects. The
            ' handler does nothing while IsIgnoreIndexChanged is set or after a delete. Otherwise
            ' GetListBox is given the module's Levels collection and the list box.
            If Not IsIgnoreIndexChanged And Not currentModule Is Nothing Then
                GetListBox(currentModule.Levels, sender)
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
    Private Sub lboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboCategory.SelectedIndexChanged
        Try
            If Not IsIgnoreIndexChanged And Not currentModule Is Nothing Then

                Dim lbo As ListBox = CType(sender, ListBox)

                ' When the user deselects every category, DefaultCategory is added to the module's
                ' collection and the list box is re-marked from it before GetListBox reads the
                ' selection back.
                If lbo.SelectedItems.Count = 0 Then
                    currentModule.Categories.Add(Category.DefaultCategory)
                    SetListBox(lbo, currentModule.Categories)
                End If
                GetListBox(currentModule.Categories, lbo)
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
    Private Sub lboLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lboLanguage.SelectedIndexChanged
        Try
            ' Same pattern as the level list, but it passes the lboLanguage field directly instead
            ' of the sender.
            If Not IsIgnoreIndexChanged And Not currentModule Is Nothing Then
                GetListBox(currentModule.Languages, lboLanguage)
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
    Private Sub lboRegion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboRegion.SelectedIndexChanged
        Try
            If Not IsIgnoreIndexChanged And Not currentModule Is Nothing Then
                ' Regions follow the same guard and GetListBox call as the level list.
                GetListBox(currentModule.Regions, sender)
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    Private Sub lboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboType.SelectedIndexChanged
        Try
            ' Types follow the same guard and GetListBox call as the level list.
            If Not IsIgnoreIndexChanged And Not currentModule Is Nothing Then
                GetListBox(currentModule.Types, sender)
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub


    ''' <summary>
    ''' These are warnings only. A trimmed length of 200 is accepted, and 201 triggers the second
    ''' message.
    ''' </summary>
    Private Sub txtModuleDesc_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtModuleDesc.Leave
        If Trim(txtModuleDesc.Text).Length < 1 Then
            MessageBox.Show("Please enter a " & ModuleName & " Description", AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        If Trim(txtModuleDesc.Text).Length > 200 Then
            MessageBox.Show("" & ModuleName & " Description should be less than 200 character", AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Private Sub txtCreator_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCreator.TextChanged

    End Sub

    ''' <summary>
    ''' The creator limit is 25 trimmed characters, and 26 triggers the warning.
    ''' </summary>
    Private Sub txtCreator_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtCreator.Leave
        If Trim(txtCreator.Text).Length < 1 Then
            MessageBox.Show("" & ModuleName & " Created by Name should not be blank", AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        If Trim(txtCreator.Text).Length > 25 Then
            MessageBox.Show("" & ModuleName & " Created by Name should be less than 25 character", AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' This is only a rough test: "@" and "." must each appear somewhere, in any order. For
    ''' example, "a.b@c" passes and "user@host" fails. InStr returns a 1-based position, or 0 when
    ''' the character is missing or the string is Nothing. If an exception occurs, it is reported
    ''' and the function falls through to return the default value False.
    ''' </summary>
    Public Overloads Shared Function Emailvalidate(ByVal MyString As String) As Boolean

        Dim boolEmailIsValid As Boolean = False

        Try
            Dim i As Integer
            'First look for the @ symbol in the email address.
            i = InStr(MyString, "@")
            'If it is there continue to test the email address.
            If i > 0 Then
                'Now look for the . in the email address.
                i = InStr(MyString, ".")
                If i > 0 Then
                    'The address passed the preliminary test.
                    boolEmailIsValid = True

                End If
            End If
            Return boolEmailIsValid
        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try


    End Function

    ''' <summary>
    ''' Cancelling the event keeps the focus in the combo until some organization text is present.
    ''' </summary>
    Private Sub cboOrganization_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboOrganization.Validating
        If Trim(cboOrganization.Text).Length = 0 Then
            ValidationErrorMsg("Organization may not be blank.")
            e.Cancel = True
        End If

    End Sub

    Private Sub txtModuleDesc_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtModuleDesc.TextChanged

    End Sub
    ''' <summary>
    ''' Applies the same limits as the Leave handlers, but chained with ElseIf, so only the first
    ''' failure is shown. The order is name, description, creator, blank email, then email format.
    ''' It returns True only when every check passes; otherwise it falls through and returns False.
    ''' </summary>
    Public Function ValAll() As Boolean
        If Trim(txtModuleName.Text).Length < 1 Then
            ValidationErrorMsg("Please enter a " & ModuleName & " Name")
        ElseIf Trim(txtModuleName.Text).Length > 100 Then
            ValidationErrorMsg("" & ModuleName & " Name should be less than 100 character")
        ElseIf Trim(txtModuleDesc.Text).Length < 1 Then
            ValidationErrorMsg("Please enter a " & ModuleName & " Description")
        ElseIf Trim(txtModuleDesc.Text).Length > 200 Then
            ValidationErrorMsg("" & ModuleName & " Description should be less than 200 character")
        ElseIf Trim(txtCreator.Text).Length < 1 Then
            ValidationErrorMsg("" & ModuleName & " Created by Name should not be blank")
        ElseIf Trim(txtCreator.Text).Length > 25 Then
            ValidationErrorMsg("" & ModuleName & " Created by Name should be less than 25 character")
        ElseIf Trim(txtEmail.Text).Length = 0 Then
            ValidationErrorMsg("Email address may not be left blank")
        ElseIf Emailvalidate(txtEmail.Text) = False Then
            ValidationErrorMsg("Email Address Invalid.")
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' All validation messages share one caption and the warning icon.
    ''' </summary>
    Private Sub ValidationErrorMsg(ByVal msg As String)
        MessageBox.Show(msg, AppName & " - Quiz Builder", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
#End Region

    ''' <summary>
    ''' Close runs only after ValAll succeeds. OnClosing then applies its own checks before saving,
    ''' so a close can still be cancelled at that point.
    ''' </summary>
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        If ValAll() = True Then
            Me.Close()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteCurrentModule()
    End Sub

    ''' <summary>
    ''' DrawItem is raised only when the tab control is owner-drawn. This handler paints each tab
    ''' header in the form's colours rather than the system ones.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        'This event handler draws the color of the tabbed pages and the color of the letters.
        'Reference:
        'Visual Basic Language Concepts -> Appendix A: Visual Basic Language Reference -> Language Reference -> Visual Basic Keywords -> Topics D -> DrawItem Event

        Dim p As New Pen(Me.BackColor)
        Dim backcolorbrush As New SolidBrush(Me.BackColor)
        Try
            ' The whole tab rectangle is filled with the form's back colour first, so the text is
            ' drawn on a clean background.
            e.Graphics.FillRectangle(backcolorbrush, e.Bounds)
        Finally
            backcolorbrush.Dispose()
        End Try

        Dim forecolorbrush As New SolidBrush(Me.ForeColor)
        Try
            ' The text box is inset by one pixel on each side. For example, bounds of (10, 2, 80,
            ' 20) give (11, 3, 78, 18).
            e.Graphics.DrawString(Me.TabControl1.TabPages(e.Index).Text, e.Font, forecolorbrush, New RectangleF(e.Bounds.X + 1, e.Bounds.Y + 1, e.Bounds.Width - 2, e.Bounds.Height - 2))
        Finally
            forecolorbrush.Dispose()
        End Try

        ' The focus rectangle is drawn last, so it sits on top of the fill and the text.
        e.DrawFocusRectangle()
        p.Dispose()
    End Sub

End Class
End Namespace
