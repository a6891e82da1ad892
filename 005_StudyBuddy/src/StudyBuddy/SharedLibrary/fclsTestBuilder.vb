' Provides the form where locally created tests are edited. It lists the tests that were not
' downloaded and loads the chosen one into the name, author, email, organization and flag
' controls. It also keeps five multi-select attribute list boxes and a module list in step with
' that test's collections, all through the shared currentTest field. Modules move in from a
' per-category list by the add button or by drag and drop, and leave by the remove button or by a
' drop on the trash picture; mouse down sets the drag state fields and mouse up clears them. Field
' edits are checked on Leave and written to the test on Validated, and ValAll repeats the checks
' before closing. Verify and upload both run the test's Verify first; upload then exports the test
' and sends the file in chunks to a web service.
Option Explicit On
Option Strict On

Imports StudyBuddy.BusinessLogic
Imports StudyBuddy.Common
Imports System.IO
Imports StudyBuddy.DataAccess
Imports System.Web.Services.Protocols
Imports StudyBuddy.SharedLibrary.Uploader
Imports StudyBuddy.SharedLibrary.ErrorHandler

Namespace StudyBuddy.SharedLibrary
Public Class fclsTestBuilder

    Inherits StudyBuddyForm

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    ''' <summary>
    ''' The test being edited. It is set from the test combo in MarkSelections, the combo handler
    ''' and TestCreate, and every handler that writes user edits back reads it. It is Nothing when
    ''' no test is selected.
    ''' </summary>
    Private currentTest As TestVer
    ''' <summary>
    ''' List box where the pending drag began, recorded on mouse down and cleared on mouse up or on
    ''' a press over empty space. The drop handlers compare it with one specific list, so each
    ''' target accepts only one direction of move.
    ''' </summary>
    Private lboDragSource As ListBox = Nothing
    ''' <summary>
    ''' Module under the pointer at mouse down. The drop handlers add or remove this object directly
    ''' rather than reading the dragged text.
    ''' </summary>
    Private mdlDrag As ModuleVer
    ''' <summary>
    ''' Drag threshold rectangle around the mouse-down point; Empty means no drag is armed.
    ''' MouseMove starts the drag only once the pointer leaves it.
    ''' </summary>
    Private rcDrag As Rectangle

    Private Sub TestBuilder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The caption here matches what ChangeCaption shows when no test is selected.
            Me.Text = TestName & " Creator for " & AppName

            ' Order matters: the attribute lists are bound first, then the category combo, then
            ' the test combo, whose binding ends by calling MarkSelections against those lists.
            LoadTables()
            BindCategoryCombo()
            BindTestCombo()

            ' Makes the trash picture a drop target so its DragEnter and DragDrop handlers run.
            picTrash.AllowDrop = True
            ' Selecting the default category fires the category combo handler, which fills the
            ' available module list for that category.
            cboCategory.SelectedItem = Category.DefaultCategory

            ' The help labels below are built from the shared TestName, ModuleName, AppName and
            ' CompanyName values, so their wording follows whatever those names hold.
            Label17.Text = "You may also click the add button to add the " & ModuleName & " to the current " & TestName & "."

            Label16.Text = "Drag the " & ModuleName & " to the " & TestName & " window to add the " & ModuleName & " to the current " & TestName & "."

            Label1.Text = "Select a category to search for available " & ModuleName & "s."

            Label4.Text = "Select a " & ModuleName & " to add to the current " & TestName & "."

            Label21.Text = "You may also click the Remove button to remove the currently select " & ModuleName & " from the " & TestName & "."

            Label20.Text = "Drag a " & ModuleName & " to the trash can to remove it from the " & TestName & "."

            Label19.Text = "Drag a " & ModuleName & " from the available " & ModuleName & "s window to this list to add it to the " & TestName & "."

            Label18.Text = "These are the " & ModuleName & "s that are in the current " & TestName & "."

            Label3.Text = "Click the upload button to upload the currently selected " & TestName & " to the " & CompanyName & " website."

            Label13.Text = "Click the verify button to verify the currently selected " & TestName & " is ready to be uploaded."

            Label12.Text = "Click the delete button to delete the currently selected " & TestName & "."

            Label7.Text = "Select the " & TestName & " that you wish to modify."

            Label11.Text = "Click the create button to create a new " & TestName & "."

            Label15.Text = "Check this box to allow the general public to access the " & TestName & "."

            Label6.Text = "Check this box to make the " & TestName & " free to all downloaders."

            Label8.Text = "Select an organization for the " & TestName & "."

            Label9.Text = TestName & " Categories"

            Label10.Text = "Specify the selection criteria to be used when searching for the " & TestName & "."

            TestInfo.Text = "" & TestName & " Information"

            Label14.Text = "Enter a name for the " & TestName & "."

            Label2.Text = "Enter the " & TestName & " author's name."

            Label5.Text = "Enter the " & TestName & " author's email address."

            GroupBox5.Text = ModuleName & "s in " & TestName & ""

            TestModules.Text = "" & ModuleName & "s"

            GroupBox4.Text = "Available " & ModuleName & "s"

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ' Load comes before the form counts as loaded, so the selected test's fields are filled here.
    Private Sub TestBuilder_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        cboTest_SelectedIndexChanged(cboTest, e)
    End Sub

    ''' <summary>
    ''' Binds each attribute list box to the full set of its values, showing the named column and
    ''' keeping Id as the value, then marks the current test's choices.
    ''' </summary>
    Public Sub LoadTables()
        Try

            With lboLanguage
                .DataSource = Language.All
                .DisplayMember = "Language"
                .ValueMember = "Id"
            End With

            With lboRegion
                .DataSource = NewRegion.All
                .DisplayMember = "Region"
                .ValueMember = "Id"
            End With

            With lboCategory
                .DataSource = Category.All
                .DisplayMember = "Name"
                .ValueMember = "Id"
            End With

            With lboLevel
                .DataSource = Level.All
                .DisplayMember = "Grade"
                .ValueMember = "Id"
            End With

            With lboType
                .DataSource = Types.All
                .DisplayMember = "Type"
                .ValueMember = "Id"
            End With

            ' When run from Load this comes before BindTestCombo, which calls MarkSelections again
            ' once the test combo has items.
            If TestVer.Current.Count > 0 Then
                MarkSelections()
            End If

        Catch ex As Exception

            HandleError(ex, "Error")

        End Try

    End Sub

    ''' <summary>
    ''' Overrides the base form's hook. It refreshes currentTest from the test combo and hands each
    ''' attribute list box, with the matching collection of that test, to SetListBox. With no
    ''' selected test nothing is marked and currentTest becomes Nothing.
    ''' </summary>
    Protected Overrides Sub MarkSelections()

        Try
            currentTest = CType(cboTest.SelectedItem, TestVer)
            If Not currentTest Is Nothing Then
                ' Language Selection
                SetListBox(lboLanguage, currentTest.Languages)

                ' Region Selection
                SetListBox(lboRegion, currentTest.Regions)

                ' Category Selection
                SetListBox(lboCategory, currentTest.Categories)

                ' Level Selection
                SetListBox(lboLevel, currentTest.Levels)

                ' Type Selection
                SetListBox(lboType, currentTest.TypesList)

            End If

        Catch ex As Exception

            HandleError(ex, "Error")

        End Try


    End Sub

    '--------------------------------------------------------------------------------------
    Private Sub BindCategoryCombo()

        Try

            ' AddRange copies the categories into a new ArrayList, so the combo is bound to a list
            ' object of its own.
            Dim categories As New System.Collections.ArrayList()
            categories.AddRange(Category.All)

            With cboCategory

                ' BeginUpdate and EndUpdate hold repainting while the source and members change.
                .BeginUpdate()
                .DataSource = categories
                .DisplayMember = "Name"
                .ValueMember = "Id"
                .EndUpdate()

            End With

        Catch ex As Exception

            HandleError(ex, "Error")

        End Try

    End Sub

    ''' <summary>
    ''' Fills the available module list for the category chosen in the combo by building a
    ''' ModuleVerList from that category's Id.
    ''' </summary>
    Private Sub BindModuleList()

        Try

            Dim currentCategory As Category = CType(cboCategory.SelectedItem, Category)
            Dim moduleList As New ModuleVerList(currentCategory.Id)

            With lboModule

                .BeginUpdate()
                ' Clearing the source first makes the list drop its old binding before the new
                ' list is attached.
                .DataSource = Nothing

                .DataSource = moduleList
                If moduleList.Count > 0 Then
                    .DisplayMember = "NameCount"
                    .ValueMember = "Id"
                End If
                .EndUpdate()

            End With

        Catch ex As Exception

            HandleError(ex, "Error")

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the test combo from TestVer.Current and binds the organization combo. It then
    ''' enables or disables every editing control depending on whether any test is listed, and
    ''' finally marks the attribute lists for the selected test.
    ''' </summary>
    Private Sub BindTestCombo()

        Try

            Dim testList As ArrayList
            ' This local shadows the currentTest field, so the loop leaves the form's current test
            ' untouched; MarkSelections at the end resets the field from the combo.
            Dim currentTest As TestVer

            With cboTest
                .BeginUpdate()
                testList = New ArrayList

                For Each currentTest In TestVer.Current

                    ' Only tests whose IsDownloaded is False are editable here. For example, with
                    ' three tests of which one was downloaded, the combo lists the other two.
                    If Not currentTest.IsDownloaded Then
                        testList.Add(currentTest)
                    End If

                Next

                .DataSource = Nothing

                .DataSource = testList
                If testList.Count > 0 Then
                    .DisplayMember = "TestName"
                    .ValueMember = "Key"
                End If
                .EndUpdate()
            End With

            'added 11/06/2003
            'puts the organizations into the test combos
            'This binds the left side of the organization list which is a combo box

            With cboOrganization
                .BeginUpdate()
                ' Display and value members are cleared before the source changes and are set
                ' again only when at least one organization exists.
                .DisplayMember = Nothing
                .ValueMember = Nothing
                .DataSource = Organization.All
                If Organization.All.Count > 0 Then 'Bind combo only if there are at least 1 organization
                    .DisplayMember = "Name"
                    .ValueMember = "Id"
                End If
                .EndUpdate()
            End With

            ' With no editable test every input control is disabled; otherwise all of them are
            ' enabled again.
            If testList.Count = 0 Then
                cboTest.Enabled = False
                txtTestName.Enabled = False
                txtCreatedBy.Enabled = False
                txtEmail.Enabled = False
                cboOrganization.Enabled = False
                chkGeneralPublic.Enabled = False
                chkFree.Enabled = False
                lboTestModules.Enabled = False
                lboLanguage.Enabled = False
                lboRegion.Enabled = False
                lboCategory.Enabled = False
                lboLevel.Enabled = False
                lboType.Enabled = False
            Else
                cboTest.Enabled = True
                txtTestName.Enabled = True
                txtCreatedBy.Enabled = True
                txtEmail.Enabled = True
                cboOrganization.Enabled = True
                chkGeneralPublic.Enabled = True
                chkFree.Enabled = True
                lboTestModules.Enabled = True
                lboLanguage.Enabled = True
                lboRegion.Enabled = True
                lboCategory.Enabled = True
                lboLevel.Enabled = True
                lboType.Enabled = True
            End If

            ' Runs after the combo is rebound so that currentTest and the attribute lists match
            ' whatever item the combo now selects.
            MarkSelections()
        Catch ex As Exception

            HandleError(ex, "Error")

        End Try

    End Sub

    ''' <summary>
    ''' Shows the current test's modules in lboTestModules and does nothing when no test is current.
    ''' </summary>
    Private Sub BindTestModules()

        ' The ignore flag is saved, forced True for the rebind and restored in Finally. Selection
        ' handlers that check it skip their work even if binding throws, and a caller that had
        ' already set the flag keeps it set.
        Dim settingChanged As Boolean = IsIgnoreIndexChanged

        IsIgnoreIndexChanged = True
        Try

            If Not currentTest Is Nothing Then
                Dim testModules As TestModuleList = currentTest.Modules

                With lboTestModules

                    .BeginUpdate()
                    .DataSource = Nothing

                    .DataSource = testModules
                    If testModules.Count > 0 Then
                        .DisplayMember = "NameCount"
                        .ValueMember = "Id"
                    End If

                    .EndUpdate()

                End With
            End If
        Catch ex As Exception

            HandleError(ex, "Error")

        Finally

            IsIgnoreIndexChanged = settingChanged

        End Try

    End Sub

    ''' <summary>
    ''' Arms a drag from either module list. A left press over an item stores the source list, the
    ''' item and a threshold rectangle; a press on empty space disarms any drag.
    ''' </summary>
    Private Sub lboModule_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lboModule.MouseDown, lboTestModules.MouseDown

        '// Make sure this is the left mouse button
        If e.Button = MouseButtons.Left Then
            '// Find the item that was being selected et val.
            Dim index As Integer
            Dim lboSource As ListBox = CType(sender, ListBox)

            ' IndexFromPoint returns ListBox.NoMatches when the point lies below the last item.
            index = lboSource.IndexFromPoint(e.X, e.Y)
            If index <> ListBox.NoMatches Then
                '// passed, time to init the drag-drop procedure

                Dim sz As Size = SystemInformation.DragSize

                '// center the rectangle over the point where the mouse was moved
                rcDrag = New Rectangle(New Point(CInt(e.X - sz.Width / 2), CInt(e.Y - sz.Height / 2)), sz)

                ' The rectangle built above is SystemInformation.DragSize centred on the press.
                ' With a 4 by 4 size and a press at (10, 20) it spans (8, 18) to (12, 22), and the
                ' pointer must leave it before MouseMove starts a drag.
                lboDragSource = lboSource
                ' The cast requires both lists to hold ModuleVer items.
                mdlDrag = CType(lboSource.Items.Item(index), ModuleVer)
            Else
                rcDrag = System.Drawing.Rectangle.Empty
                lboDragSource = Nothing
                mdlDrag = Nothing
            End If '// if (index != ListBox.NoMatches)
        End If '// if (e.Button == MouseButtons.Left)

    End Sub

    '// Allow dropping of text.
    Private Sub DragEnterBoth(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lboTestModules.DragEnter, picTrash.DragEnter

        ' Only text data is accepted, which matches the key string that MouseMove passes to
        ' DoDragDrop; anything else gets the no-drop effect.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Adds the dragged module to the current test only when the drag began in the available module
    ''' list. A drag that starts and ends in the test's own list is ignored, and the dropped text is
    ''' never read.
    ''' </summary>
    Private Sub lboTestModules_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lboTestModules.DragDrop

        '// Make sure that the drag came from the listbox with the TEXT!
        If lboDragSource Is lboModule Then
            '// Continue if there is an item being dragged
            If Not mdlDrag Is Nothing AndAlso Not currentTest Is Nothing Then

                ' After the add, the test's list is rebound and the caption refreshed so that the
                ' NameCount in brackets follows the change.
                currentTest.Modules.Add(mdlDrag)
                BindTestModules()
                ChangeCaption()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes the dragged module from the current test when the drag began in the test's module
    ''' list; drops from the available list onto the trash are ignored.
    ''' </summary>
    Private Sub picTrash_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles picTrash.DragDrop

        '// Make sure that the drag came from the list of modules in the test
        If lboDragSource Is lboTestModules Then
            '// Continue if there is an item being dragged

            If Not mdlDrag Is Nothing Then
                ' The selection is cleared before removal so the list holds no selection while its
                ' items change.
                lboTestModules.SelectedIndex = -1

                currentTest.Modules.Remove(mdlDrag)
                BindTestModules()
                ChangeCaption()

            End If
        End If

    End Sub

#Region "Textbox Validations "

    ''' <summary>
    ''' Warns on leaving the creator box without keeping focus there. Each failed check shows its
    ''' own message, so one entry can raise several. ValAll runs the same checks in the same order
    ''' but stops at the first failure.
    ''' </summary>
    Private Sub txtCreatedBy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtCreatedBy.Leave
        Try
            If txtCreatedBy.Text.Trim().Length = 0 Then

                MessageBox.Show("Enter the " & TestName & " creator's name here.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            If SpecialChar(txtCreatedBy.Text) = True Then

                Call MessageBox.Show("" & TestName & " Created by Name should not have any special characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            ' The limit counts trimmed characters: 26 letters fail, while 25 letters with
            ' surrounding spaces pass.
            If txtCreatedBy.Text.Trim().Length > 25 Then

                MessageBox.Show("" & TestName & " creator's name here should be 25 characters or less.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            If CheckNum(txtCreatedBy.Text) = True Then

                Call MessageBox.Show("Author Name should not have any numeric characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the creator name into the test after validation, but only for non-blank text that
    ''' differs from the stored value; a blank box leaves the stored name as it was.
    ''' </summary>
    Private Sub txtCreatedBy_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtCreatedBy.Validated

        Try

            If Trim(txtCreatedBy.Text).Length > 0 Then
                If txtCreatedBy.Text <> currentTest.CreatedBy Then
                    currentTest.CreatedBy = txtCreatedBy.Text
                End If
            End If

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Writes straight through to the test. This also fires when code changes Checked, as the combo
    ''' handlers do.
    ''' </summary>
    Private Sub chkGeneralPublic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGeneralPublic.CheckedChanged
        Try
            currentTest.GeneralPublic = chkGeneralPublic.Checked
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
    Private Sub chkFree_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFree.CheckedChanged
        Try
            currentTest.Free = chkFree.Checked
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same non-blocking pattern as the creator box. The default name TestCreate
    ''' assigns, New followed by TestName, is rejected on an exact match, so a new test has to be
    ''' renamed.
    ''' </summary>
    Private Sub txtTestName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtTestName.Leave

        Try

            If txtTestName.Text = "New " + TestName + "" Then
                MessageBox.Show("Enter a new " + TestName + " name", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            If txtTestName.Text.Trim().Length = 0 Then
                MessageBox.Show("The " + TestName + " Name may not be left blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            If SpecialChar(txtTestName.Text) = True Then
                MessageBox.Show("" + TestName + " Name should not have any special characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            If txtTestName.Text.Trim().Length > 100 Then
                MessageBox.Show("The " + TestName + " Name may not be more than 100 charactors.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            ' IsNumeric rejects names that parse wholly as a number, such as 42 or 3.5, while
            ' names that merely contain digits pass.
            If IsNumeric(txtTestName.Text) Then
                MessageBox.Show("" + TestName + " Name may not be Numeric.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If


        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub


    ''' <summary>
    ''' A changed name is stored on the test, and the test combo is rebuilt so its displayed names
    ''' refresh.
    ''' </summary>
    Private Sub txtTestName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtTestName.Validated

        Try

            If Trim(txtTestName.Text).Length > 0 Then

                If txtTestName.Text <> currentTest.TestName Then

                    Dim name As String = txtTestName.Text

                    currentTest.TestName = txtTestName.Text

                    ' Rebinding can move the combo's selection, so the saved name is written back
                    ' as the combo text to reselect the renamed test before focus moves to the
                    ' creator box.
                    BindTestCombo()

                    cboTest.Text = name

                    txtCreatedBy.Focus()

                    txtCreatedBy.SelectAll()

                End If

            End If

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Checks the email on leaving the box. A blank entry fails both the blank check and
    ''' Emailvalidate, so it shows two messages.
    ''' </summary>
    Private Sub txtEmail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtEmail.Leave

        Try
            If txtEmail.Text.Trim().Length = 0 Then
                MessageBox.Show("Email address may not be left blank")
            End If

            If Emailvalidate(txtEmail.Text) = False Then
                MessageBox.Show("Email Address invalid.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            If txtEmail.Text.Trim().Length > 75 Then
                MessageBox.Show("Email address may not be more than 75 characters")
            End If

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Stores a non-blank email on the test only when it differs from the stored one.
    ''' </summary>
    Private Sub txtEmail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtEmail.Validated

        Try

            If Trim(txtEmail.Text).Length > 0 Then

                If txtEmail.Text <> currentTest.Email Then

                    currentTest.Email = txtEmail.Text

                End If

            End If

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Starts a new test with the default name and rebinds the combo, then selects its last entry
    ''' and sets the default name as the combo text. It enables every editing control and selects
    ''' the name box text so that typing replaces the default.
    ''' </summary>
    Public Sub TestCreate()
        Try

            currentTest = New TestVer("New " + TestName + "")

            BindTestCombo()

            cboTest.SelectedIndex = cboTest.Items.Count - 1

            cboTest.Text = "New " + TestName + ""

            MarkSelections()

            cboTest.Enabled = True
            txtTestName.Enabled = True
            txtCreatedBy.Enabled = True
            txtEmail.Enabled = True
            cboOrganization.Enabled = True
            chkGeneralPublic.Enabled = True
            chkFree.Enabled = True
            lboTestModules.Enabled = True
            lboLanguage.Enabled = True
            lboRegion.Enabled = True
            lboCategory.Enabled = True
            lboLevel.Enabled = True
            lboType.Enabled = True

            txtTestName.Focus()
            txtTestName.SelectAll()

        Catch ex As Exception

            HandleError(ex, "Error")

        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation, deletes the current test, then rebinds. When tests remain the first
    ''' one becomes selected; otherwise the delete button is hidden.
    ''' </summary>
    Private Sub TestDelete()

        Try

            If MessageBox.Show("Are you sure you want to delete this " + TestName + "?", "Confirm " + TestName + " Delete", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

                currentTest.Delete()

                BindTestCombo()

                If cboTest.Items.Count > 0 Then

                    cboTest.SelectedIndex = 0
                    btnTestDelete.Visible = True

                Else

                    btnTestDelete.Visible = False

                End If

            End If

        Catch ex As Exception

            HandleError(ex, "Error")

        End Try

    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Verifies the current test; on success it exports it, warns when a module also sits in
    ''' another test, asks for confirmation, sends the export file in chunks and moves the test to a
    ''' new version. A failed verification, whether reported through the list or by a
    ''' VerifyException, opens the failure dialog instead.
    ''' </summary>
    Private Sub TestUpload()

        Try

            Dim vfl As New VerifyFailureList

            If currentTest.Verify(vfl) Then

                ' Export runs before both prompts, so the export file is written even when the
                ' user then cancels.
                Dim strExportName As String = currentTest.Export(True)
                Dim uploadOK As Boolean = True

                If currentTest.IsModuleInOtherTests Then
                    uploadOK = (MessageBox.Show("One of the " & ModuleName & "s in this " & TestName & " also exists in another " & TestName & ".  Do you still want to upload it?", "" & ModuleName & " Warning", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK)
                End If

                If uploadOK Then

                    If MessageBox.Show("The " & TestName & " has been verified.  Click OK to begin the upload.", "" & TestName & " Verified", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then

                        Dim fi As New FileInfo(strExportName)
                        Dim ChunkSize As Long
                        Dim bytesRead As Integer
                        Dim fStream As FileStream = Nothing
                        Dim objWS As New clsWSUpload
                        Dim prevfilename As String
                        Dim first As Boolean

                        ' The web service decides the chunk size, and the buffer holds exactly
                        ' that many bytes.
                        ChunkSize = objWS.GetChunkSize()
                        Dim byteBuffer(CInt(ChunkSize - 1)) As Byte
                        first = True
                        ' The first call sends the local file name, and each later call sends the
                        ' name returned by the previous call; first is True only for the opening
                        ' chunk.
                        prevfilename = fi.Name

                        Try
                            fStream = New FileStream(strExportName, FileMode.Open, FileAccess.Read, FileShare.Read)
                            Do
                                bytesRead = fStream.Read(byteBuffer, 0, byteBuffer.Length)

                                If bytesRead > 0 Then
                                    ' A short final read shrinks the buffer so only real bytes are
                                    ' sent. With a 1024-byte chunk and a 2500-byte file, the reads
                                    ' return 1024, 1024, then 452 with the buffer cut to 452
                                    ' bytes, and a final read of 0 ends the loop.
                                    If bytesRead < byteBuffer.Length Then ReDim Preserve byteBuffer(bytesRead - 1)
                                    prevfilename = objWS.UploadFile(prevfilename, byteBuffer, first)
                                End If

                                first = False

                            Loop While bytesRead <> 0
                        Finally
                            ' The stream is closed in Finally, so a failed chunk still releases
                            ' the file before the outer handler reports the error.
                            If Not fStream Is Nothing Then
                                fStream.Close()
                            End If
                        End Try

                        MessageBox.Show(currentTest.TestName + " has been uploaded.", "Upload Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        ' NewVersion runs only after every chunk has been sent without an
                        ' exception and the completion message has been shown.
                        currentTest.NewVersion()

                    End If

                Else

                    MessageBox.Show("The upload of this " + ModuleName + " was cancelled.", "Upload Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            Else

                Dim f As New fclsTestVerifyFailure(currentTest, vfl)

                f.ShowDialog(Me)

            End If

        Catch ex As VerifyException

            ' Verify may also throw, carrying its failures on the exception; they are shown in the
            ' same dialog.
            Dim f As New fclsTestVerifyFailure(currentTest, ex.Failures)

            f.ShowDialog(Me)

        Catch ex As Exception

            HandleError(ex, "Error")

        End Try

    End Sub

    ''' <summary>
    ''' Shows the current test's NameCount in brackets after the title, or the bare title when no
    ''' test is selected.
    ''' </summary>
    Private Sub ChangeCaption()

        If currentTest Is Nothing Then
            Me.Text = "" + TestName + " Creator for " + AppName
        Else
            Me.Text = "" + TestName + " Creator for " + AppName + " [" + currentTest.NameCount + "]"
        End If

    End Sub

    Private Sub flashDone_FSCommand(ByVal sender As Object, ByVal e As AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEvent)
    End Sub

    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged

        ' Each category change reloads the available modules for the newly selected category.
        BindModuleList()

    End Sub

    'added 11/06/2003
    'this is for changing the organization
    Private Sub cboOrganization_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOrganization.SelectedIndexChanged

        Try
            If TestVer.Current.Count = 0 Then Exit Sub

            If Not currentTest Is Nothing Then

                Dim org As Organization = CType(cboOrganization.SelectedItem, Organization)

                ' The organization is written only when it differs. When loading a test assigns
                ' SelectedValue, this handler fires but finds the ids equal and changes nothing.
                If org.Id <> currentTest.OrganizationId Then

                    currentTest.OrganizationId = org.Id

                    'If the organization is "All Organizations" don't allow general public access.
                    'This applies to Admin users as well.
                    If cboOrganization.SelectedIndex = 0 Then
                        ' When the box was unchecked, setting it here fires
                        ' chkGeneralPublic_CheckedChanged, which stores GeneralPublic as True on
                        ' the test even though the box is hidden.
                        chkGeneralPublic.Visible = False
                        chkGeneralPublic.Checked = True
                    Else
                        chkGeneralPublic.Visible = True
                    End If

                End If
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Loads the selected test into the form unless the ignore flag is set. With no tests at all it
    ''' only resets the caption.
    ''' </summary>
    Private Sub cboTest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTest.SelectedIndexChanged

        Try

            If IsIgnoreIndexChanged = True Then Exit Sub

            If TestVer.Current.Count > 0 Then
                currentTest = CType(cboTest.SelectedItem, TestVer)
                ChangeCaption()

                If Not currentTest Is Nothing Then

                    txtTestName.Text = currentTest.TestName
                    txtCreatedBy.Text = currentTest.CreatedBy
                    txtEmail.Text = currentTest.Email
                    ' This assignment fires the organization handler, which sees the matching id
                    ' and leaves the test unchanged.
                    cboOrganization.SelectedValue = currentTest.OrganizationId

                    'If the organization is "All Organizations" don't allow general public access.
                    'This applies to Admin users as well.
                    If cboOrganization.SelectedIndex = 0 Then
                        ' For the first organization entry the public box is hidden and checked,
                        ' and its CheckedChanged handler then sets the test's GeneralPublic to
                        ' True; any other entry shows the stored value.
                        chkGeneralPublic.Visible = False
                        chkGeneralPublic.Checked = True
                    Else
                        chkGeneralPublic.Visible = True
                        chkGeneralPublic.Checked = currentTest.GeneralPublic
                    End If

                    chkFree.Checked = currentTest.Free
                    ' BindTestModules sets the ignore flag itself while it rebinds the module
                    ' list.
                    BindTestModules()

                End If
            Else
                Me.Text = "" + TestName + " Creator for " + AppName
            End If

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub

    'Category Listbox OnChange event
    Private Sub lboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboCategory.SelectedIndexChanged

        Try

            If Not IsIgnoreIndexChanged And currentTest IsNot Nothing Then
                Dim lbo As ListBox = CType(sender, ListBox)
                ' A test is never left without a category. Clearing every selection adds the
                ' default category back and re-marks the list before GetListBox reads it into the
                ' test.
                If lbo.SelectedItems.Count = 0 Then
                    currentTest.Categories.Add(Category.DefaultCategory)
                    SetListBox(lbo, currentTest.Categories)
                End If

                GetListBox(currentTest.Categories, lbo)
            End If

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub

    'Language Listbox OnChange event
    Private Sub lboLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles lboLanguage.SelectedIndexChanged

        Try
            ' Unlike the category list, the language, region, level and type lists may be cleared
            ' completely; each selection is handed to GetListBox as it stands.
            If Not IsIgnoreIndexChanged And currentTest IsNot Nothing Then

                GetListBox(currentTest.Languages, lboLanguage)

            End If

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub

    ' Region Listbox OnChange event
    Private Sub lboRegion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboRegion.SelectedIndexChanged
        Try

            If Not IsIgnoreIndexChanged And currentTest IsNot Nothing Then

                GetListBox(currentTest.Regions, CType(sender, ListBox))

            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub

    'Level Listbox OnChange event
    Private Sub lboLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboLevel.SelectedIndexChanged
        Try

            If Not IsIgnoreIndexChanged And currentTest IsNot Nothing Then

                GetListBox(currentTest.Levels, CType(sender, ListBox))

            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub


    'Type Listbox OnChange event
    Private Sub lboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboType.SelectedIndexChanged
        Try

            If Not IsIgnoreIndexChanged And currentTest IsNot Nothing Then

                GetListBox(currentTest.TypesList, lboType)

            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub


    ''' <summary>
    ''' Returns True as soon as the text contains any one of a fixed set of punctuation marks,
    ''' tested one character at a time with InStr, which gives a 1-based position or 0. A_B finds
    ''' the underscore at position 2 and returns True, while O'Brien-Smith passes because the
    ''' apostrophe, hyphen and space are not in the set.
    ''' </summary>
    Public Shared Function SpecialChar(ByVal MyString As String) As Boolean

        Try
            Dim iFoundAt As Integer = 0

            iFoundAt = InStr(MyString, "*")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "#")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "~")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "!")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "@")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "$")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "%")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "^")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "(")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, ")")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "+")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "_")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "=")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "|")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "\")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "`")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, ";")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "<")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, ">")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "/")
            If iFoundAt > 0 Then
                Return True
            End If

            Return False

        Catch ex As Exception
            ' If a check throws, the error is reported and the function falls back to its default
            ' return of False.
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try
    End Function

    Public Shared Function Emailvalidate(ByVal MyString As String) As Boolean

        Try

            Dim intAtLoc As Integer

            intAtLoc = InStr(Trim(MyString), "@")

            If intAtLoc > 1 Then

                intAtLoc = InStr(Trim(MyString), ".")

                If intAtLoc > 0 Then

                    Return True

                End If

            End If

            Return False

        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Runs the same verification as upload without exporting. It reports success in a message box
    ''' or lists the failures in the failure dialog.
    ''' </summary>
    Private Sub TestVerify()

        Try

            Dim vfl As New VerifyFailureList

            If currentTest.Verify(vfl) Then

                MessageBox.Show("The " + TestName + " has been verified.  No errors were found.", "" + TestName + " Verified", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else

                Dim f As New fclsTestVerifyFailure(currentTest, vfl)

                f.ShowDialog(Me)

            End If

        Catch ex As VerifyException

            Dim f As New fclsTestVerifyFailure(currentTest, ex.Failures)

            f.ShowDialog(Me)

        Catch ex As Exception

            HandleError(ex, "Error")

        End Try
    End Sub

    ''' <summary>
    ''' Repeats the Leave checks for name, creator and email in that order. It shows the first
    ''' failure and returns False at once; True means every check passed. Only the numeric creator
    ''' failure moves focus back to a box.
    ''' </summary>
    Public Function ValAll() As Boolean

        ValAll = False

        If txtTestName.Text = "New " + TestName + "" Then

            MessageBox.Show("Enter a new " + TestName + " name", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        If txtTestName.Text.Trim().Length = 0 Then

            MessageBox.Show("The " + TestName + " Name may not be left blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        If SpecialChar(txtTestName.Text) = True Then

            MessageBox.Show("" + TestName + " Name should not have any special characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function

        End If

        If txtTestName.Text.Trim().Length > 100 Then

            MessageBox.Show("The " + TestName + " Name may not be more than 100 charactors.")
            Exit Function
        End If

        If IsNumeric(txtTestName.Text) Then

            MessageBox.Show("" + TestName + " Name may not be numeric.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        If txtCreatedBy.Text.Trim().Length = 0 Then

            MessageBox.Show("Enter the " + TestName + " creator's name here.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        If SpecialChar(txtCreatedBy.Text) = True Then

            MessageBox.Show("" + TestName + " Created by Name should not have any special characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        If txtCreatedBy.Text.Trim().Length > 25 Then

            MessageBox.Show("" + TestName + " creator's name here should be 25 characters or less.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function

        End If

        If CheckNum(txtCreatedBy.Text) = True Then

            MessageBox.Show("Author Name should not have any numeric characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCreatedBy.Focus()
            Exit Function

        End If

        If txtEmail.Text.Trim().Length = 0 Then

            MessageBox.Show("Email address may not be left blank", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function

        End If

        If Emailvalidate(txtEmail.Text) = False Then

            MessageBox.Show("Email Address invalid.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function

        End If

        If txtEmail.Text.Trim().Length > 75 Then

            MessageBox.Show("Email address may not be more than 75 characters", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function

        End If

        ValAll = True

    End Function

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        ' The form closes only when ValAll passes, so an invalid field keeps it open.
        If ValAll() = True Then
            Me.Close()
        End If
    End Sub

    Private Sub btnTestCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestCreate.Click
        TestCreate()
    End Sub

    Private Sub btnTestDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestDelete.Click
        TestDelete()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This button runs the verification without uploading.
        TestVerify()
    End Sub

    Private Sub btnTestUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestUpload.Click
        TestUpload()
    End Sub

    Private Sub btnRemoveModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveModule.Click

        ' Removes the module selected in the test's list, following the same steps as a drop on
        ' the trash.
        Dim mdl As ModuleVer = CType(lboTestModules.SelectedItem, ModuleVer)
        If Not mdl Is Nothing Then
            lboTestModules.SelectedIndex = -1
            currentTest.Modules.Remove(mdl)
            BindTestModules()
            ChangeCaption()
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the text holds any digit from 0 to 9, checking each digit in turn. Ann2
    ''' returns True at the check for 2, while Ann returns False.
    ''' </summary>
    Public Shared Function CheckNum(ByVal MyString As String) As Boolean

        Try

            Dim iFoundAt As Integer = 0
            iFoundAt = InStr(MyString, "0")
            If iFoundAt > 0 Then
                Return True
            End If

            iFoundAt = InStr(MyString, "1")

            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "2")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "3")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "4")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "5")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "6")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "7")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "8")
            If iFoundAt > 0 Then
                Return True
            End If
            iFoundAt = InStr(MyString, "9")
            If iFoundAt > 0 Then
                Return True
            End If

            Return False

        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try
    End Function


    ' This is one for the add button.
    Private Sub btnModuleAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModuleAdd.Click

        ' Adds the module selected in the available list, matching a drop onto the test's list;
        ' with no selection or no current test it does nothing.
        Dim mdl As ModuleVer = CType(lboModule.SelectedItem, ModuleVer)

        If Not mdl Is Nothing AndAlso Not currentTest Is Nothing Then
            currentTest.Modules.Add(mdl)
            BindTestModules()
            ChangeCaption()
        End If

    End Sub

    ''' <summary>
    ''' Starts the drag only while the left button is held, a drag is armed, the pointer is over the
    ''' list that armed it and the pointer has left the threshold rectangle. The payload is the
    ''' module key as text.
    ''' </summary>
    Private Sub lboModule_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lboModule.MouseMove, lboTestModules.MouseMove

        If e.Button = MouseButtons.Left Then
            '
            '           Make sure there is a drag in process

            Dim lboSource As ListBox = CType(sender, ListBox)

            If rcDrag <> Rectangle.Empty And lboSource Is lboDragSource And Not rcDrag.Contains(e.X, e.Y) Then
                Dim dde As DragDropEffects

                ' DoDragDrop blocks until the drop completes or is cancelled. The drop handlers
                ' act on mdlDrag, and the returned effect is not used.
                dde = lboSource.DoDragDrop(CType(mdlDrag.Key, StudyBuddyKey).ToString, DragDropEffects.Move)

            End If

        End If

    End Sub

    Private Sub lboModule_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lboModule.MouseUp, lboTestModules.MouseUp

        '// Reset the drag rectangle.
        rcDrag = System.Drawing.Rectangle.Empty
        lboDragSource = Nothing
        mdlDrag = Nothing

    End Sub

End Class
End Namespace
