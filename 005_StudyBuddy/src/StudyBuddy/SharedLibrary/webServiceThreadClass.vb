' Runs the import wizard's web-service queries, one kind per call as chosen by the type field, and
' writes the results back into the form held in formImport. The Object parameter of
' WebServiceThread is never read, and its signature fits a thread-pool callback. The method first
' waits on the form's threadEndEvent. It then holds a lock on the form's web-service client for
' the whole query and sets threadEndEvent again when done, so the next waiting call can go. The
' apply-button branches each recount the tests matching the form's shared criteria and clear the
' downloaded-page list. The wizard-select branch waits on loadTestEvent for a running count to
' finish, then rebuilds that list and loads page 1.
Option Explicit On 

Imports StudyBuddy.BusinessLogic
Imports StudyBuddy.SharedLibrary.WebServiceClient

Namespace StudyBuddy.SharedLibrary
    ''' <summary>
    ''' Each instance carries one request: set type and formImport, then call WebServiceThread.
    ''' </summary>
    Public Class webServiceThreadClass
        ''' <summary>
        ''' Picks which Select Case branch WebServiceThread runs; a value matching no case runs
        ''' nothing but still waits on threadEndEvent, takes the lock and sets the event again.
        ''' </summary>
        Public type As SubType
        ''' <summary>
        ''' The form every branch reads criteria, events and list boxes from and writes labels to;
        ''' it must be assigned before WebServiceThread is called, because its first statement
        ''' dereferences it.
        ''' </summary>
        Public formImport As fclsImport

        ''' <summary>
        ''' Resource text used as the singular noun in every status message; the messages append "s"
        ''' to make it plural.
        ''' </summary>
        Public Shared ReadOnly Property TestName() As String
            Get
                Return StudyBuddyResources.Resources.TestName
            End Get
        End Property

        Public Sub WebServiceThread(ByVal stateInfo As Object)
            ' Waits until threadEndEvent has been set by an earlier call, which sets it at the end
            ' of this method or, for the wizard-select branch, part way through.
            formImport.threadEndEvent.WaitOne()

            ' Every web-service call below runs under this lock on the shared client object, so
            ' two instances never query it at the same time.
            SyncLock (formImport.pWebService)
                Select Case type
                    Case SubType.WizardLanguages_Show
                        ' Emptying the page list makes the next wizard-select pass rebuild its
                        ' pages for the new criteria, because that branch only rebuilds when the
                        ' list is empty.
                        formImport.parlDownloadedPageStatus.Clear()
                        formImport.lblSearchResults.Text = "Loading " + TestName + "s which match selected criteria..."

                        'Get the number of PracticeTests in the Database
                        Try
                            ' The loading text and then the count are set in turn on this thread;
                            ' if GetTestCount throws, the catch clears the label rather than
                            ' leaving the loading text.
                            formImport.lblLanguageResults.Text = "Loading total " + TestName + "s count..."
                            formImport.lblLanguageResults.Text = "There are " + formImport.pWebService.GetTestCount().ToString() + " total " + TestName + "s"
                            formImport.pstrStatus = formImport.lblLanguageResults.Text

                            ' Only on the first showing: clear the language list, select the
                            ' language with id 1 and call the apply handler directly on this
                            ' thread, still inside the lock. The flag is cleared afterwards, so
                            ' later showings skip this.
                            If formImport.pLanguageFirstTime Then
                                StudyBuddyForm.ResetAll(formImport.lbLanguage)
                                formImport.lbLanguage.SelectedItem = Language.GetById(1)
                                formImport.btnApplyLanguage_Click(Nothing, Nothing)
                                formImport.pLanguageFirstTime = False
                            End If
                        Catch ex As Exception
                            ErrorHandler.HandleError(ex, formImport, "Error")
                            formImport.lblLanguageResults.Text = ""
                        End Try

                    Case SubType.WizardSelect_Enter
                        'disable all of the wizard buttons
                        formImport.WizardSearch.WizardButtons = UtilityLibrary.Wizards.WizardForm.TWizardsButtons.wbNone
                        ' Releases threadEndEvent early while this branch still holds the
                        ' web-service lock, so other waiting calls get past their first line and
                        ' then wait on the lock until this branch ends.
                        formImport.threadEndEvent.Set()
                        ' Waits for any apply branch to finish its count; those branches reset
                        ' loadTestEvent when they start and set it when done.
                        formImport.loadTestEvent.WaitOne()

                        ' Resetting here keeps loadTestEvent unset until this branch sets it again
                        ' at its end, whether or not the search succeeded.
                        formImport.loadTestEvent.Reset()

                        'Search Tests matching the selected criteria
                        Dim intTestCount As Integer
                        Dim intPage As Integer
                        Try
                            intTestCount = formImport.pWebService.GetTestCountForCriteria(formImport.pCriteria)

                            ' A count of zero or less skips paging and tells the user to widen the
                            ' search.
                            If intTestCount >= 1 Then
                                ' Pages are rebuilt only when the list is empty, that is after an
                                ' apply branch or the language showing cleared it; otherwise the
                                ' pages already built are kept.
                                If formImport.parlDownloadedPageStatus.Count = 0 Then
                                    'The scroll bar is used to indicate what page to be displayed in the lvList
                                    formImport.VScrollBar1.Maximum = intTestCount - 1
                                    formImport.VScrollBar1.SmallChange = 1
                                    formImport.VScrollBar1.LargeChange = 5

                                    formImport.parlDownloadedPageStatus.Clear()
                                    formImport.lvResults.Items.Clear()
                                    ' Five tests per page, rounded up: for 12 tests, 12 \ 5 = 2
                                    ' and 12 Mod 5 = 2, so pintTotalPages becomes 3, while the
                                    ' scroll bar above runs from 0 to 11.
                                    formImport.pintTotalPages = intTestCount \ 5
                                    If intTestCount Mod 5 > 0 Then formImport.pintTotalPages += 1

                                    ' One False entry per page, so the list length always equals
                                    ' pintTotalPages after this loop.
                                    For intPage = 1 To formImport.pintTotalPages
                                        formImport.parlDownloadedPageStatus.Add(False)
                                    Next

                                    ' Only page 1 is fetched here.
                                    formImport.GetPageX(1)

                                    formImport.lblSearchResults.Text = "No " + TestName + "s selected."
                                End If
                            Else
                                formImport.lblSearchResults.Text = "No " + TestName + "s satisfy your criteria. Please go back and broaden your search."
                            End If
                        Catch ex As Exception
                            ErrorHandler.HandleError(ex, formImport, "Error")
                            formImport.lblSearchResults.Text = ""
                        End Try

                        ' Runs after the Try, so the wizard buttons come back whether the search
                        ' succeeded or threw.
                        formImport.WizardSearch.WizardButtons = CType(51, UtilityLibrary.Wizards.WizardForm.TWizardsButtons)
                        ' Setting loadTestEvent lets a later wizard-select pass get past its wait.
                        formImport.loadTestEvent.Set()

                    Case SubType.btnApplyLanguage_Click
                        formImport.parlDownloadedPageStatus.Clear()
                        formImport.lblSearchResults.Text = "Loading " + TestName + "s which match selected criteria..."

                        ' Unset for the length of the count and set again after the Try, so it is
                        ' released even when the query throws; a wizard-select pass reaching its
                        ' wait in between is held until then.
                        formImport.loadTestEvent.Reset()

                        'Search Tests matching the selected criteria
                        Try
                            If formImport.lbLanguage.SelectedItems.Count > 0 Then
                                ' Only the language field of pCriteria changes, so criteria set by
                                ' earlier apply branches stay in effect for this count.
                                formImport.pCriteria.Language = CType(formImport.lbLanguage.SelectedValue, Integer)
                                formImport.pintTestCount = formImport.pWebService.GetTestCountForCriteria(formImport.pCriteria)
                                formImport.pstrStatus = formImport.pintTestCount.ToString() & " " & TestName & "s match your selection criteria"
                                formImport.lblLanguageResults.Text = formImport.pstrStatus
                            Else
                                ' With nothing selected, the criteria and the stored count are
                                ' left as they were.
                                MessageBox.Show("You have not selected a Language.", "No Language", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Catch ex As Exception
                            ErrorHandler.HandleError(ex, formImport, "Error")
                        End Try

                        formImport.loadTestEvent.Set()

                    Case SubType.btnApplyRegion_Click
                        formImport.parlDownloadedPageStatus.Clear()
                        formImport.lblSearchResults.Text = "Loading " + TestName + "s which match selected criteria..."

                        formImport.loadTestEvent.Reset()

                        'Search Tests matching the selected criteria
                        Try
                            If formImport.lbRegions.SelectedItems.Count > 0 Then
                                ' ReadCriteria gets the list's All value and the list box, and its
                                ' result replaces the region array in the shared criteria; the
                                ' type, category and grade branches below follow the same pattern.
                                formImport.pCriteria.RegionsAsArray = formImport.ReadCriteria(NewRegion.All, formImport.lbRegions)
                                formImport.pintTestCount = formImport.pWebService.GetTestCountForCriteria(formImport.pCriteria)
                                formImport.pstrStatus = formImport.pintTestCount.ToString() & " " & TestName & "s match your selection criteria"
                                formImport.lblRegionResults.Text = formImport.pstrStatus
                            Else
                                MessageBox.Show("You have not selected any Regions.", "No Test Regions", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Catch ex As Exception
                            ErrorHandler.HandleError(ex, formImport, "Error")
                        End Try

                        formImport.loadTestEvent.Set()

                    Case SubType.btnApplyType_Click
                        formImport.parlDownloadedPageStatus.Clear()
                        formImport.lblSearchResults.Text = "Loading " + TestName + "s which match selected criteria..."

                        formImport.loadTestEvent.Reset()

                        'Search Tests matching the selected criteria
                        Try
                            If formImport.lbTypes.SelectedItems.Count > 0 Then
                                formImport.pCriteria.TypeIdsAsArray = formImport.ReadCriteria(Types.All, formImport.lbTypes)
                                formImport.pintTestCount = formImport.pWebService.GetTestCountForCriteria(formImport.pCriteria)
                                formImport.pstrStatus = formImport.pintTestCount.ToString() & " " & TestName & "s match your selection criteria"
                                formImport.lblTypeResults.Text = formImport.pstrStatus
                            Else
                                MessageBox.Show("You have not selected any Test types.", "No Test Types", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Catch ex As Exception
                            ErrorHandler.HandleError(ex, formImport, "Error")
                        End Try

                        formImport.loadTestEvent.Set()

                    Case SubType.btnApplyCategory_Click
                        formImport.parlDownloadedPageStatus.Clear()
                        formImport.lblSearchResults.Text = "Loading " + TestName + "s which match selected criteria..."

                        formImport.loadTestEvent.Reset()

                        'Search Tests matching the selected criteria
                        Try
                            If formImport.lbCats.SelectedItems.Count > 0 Then
                                formImport.pCriteria.CategoriesAsArray = formImport.ReadCriteria(Category.All, formImport.lbCats)
                                formImport.pintTestCount = formImport.pWebService.GetTestCountForCriteria(formImport.pCriteria)
                                formImport.pstrStatus = formImport.pintTestCount.ToString() & " " & TestName & "s match your selection criteria"
                                formImport.lblCatResults.Text = formImport.pstrStatus
                            Else
                                MessageBox.Show("You have not selected any Categories.", "No Test Categories", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                        Catch ex As Exception
                            ErrorHandler.HandleError(ex, formImport, "Error")
                        End Try

                        formImport.loadTestEvent.Set()

                    Case SubType.btnApplyGradeLevel_Click
                        formImport.parlDownloadedPageStatus.Clear()
                        formImport.lblSearchResults.Text = "Loading " + TestName + "s which match selected criteria..."

                        formImport.loadTestEvent.Reset()

                        'Search Tests matching the selected criteria
                        Try
                            If formImport.lbGrades.SelectedItems.Count > 0 Then
                                formImport.pCriteria.LevelsAsArray = formImport.ReadCriteria(Level.All, formImport.lbGrades)
                                formImport.pintTestCount = formImport.pWebService.GetTestCountForCriteria(formImport.pCriteria)
                                formImport.pstrStatus = formImport.pintTestCount.ToString() & " " & TestName & "s match your selection criteria"
                                formImport.lblGradeResults.Text = formImport.pstrStatus
                            Else
                                MessageBox.Show("You have not selected any Grade Level.")
                            End If
                        Catch ex As Exception
                            ErrorHandler.HandleError(ex, formImport, "Error")
                        End Try

                        formImport.loadTestEvent.Set()

                    Case SubType.btnApplyKeywords_Click
                        formImport.parlDownloadedPageStatus.Clear()
                        formImport.lblSearchResults.Text = "Loading " + TestName + "s which match selected criteria..."

                        formImport.loadTestEvent.Reset()

                        'Search Tests matching the selected criteria
                        Try
                            ' Split with no arguments breaks on whitespace and keeps empty
                            ' entries, so "a  b" gives three items with an empty one in the
                            ' middle.
                            Dim words() As String = formImport.KeywordsTextBox.Text.Split()

                            'The only time we want one null entry in keywords
                            'is when the user deliberately selects All 
                            If formImport.KeywordsTextBox.Text.Trim().Length > 0 Then
                                formImport.pCriteria.KeyWordsAsArray = words
                            Else
                                formImport.pCriteria.KeyWordsAsArray = New String() {}
                            End If

                            'Represent whether the questions will have any or all
                            'of the criteria listed in the CategoryA parameter
                            formImport.pCriteria.AnyKeyword = formImport.AnyOfTheseKeywords.Checked

                            ' Unlike the other apply branches, this one always queries, since any
                            ' keyword text, including none, is accepted as a criterion.
                            formImport.pintTestCount = formImport.pWebService.GetTestCountForCriteria(formImport.pCriteria)
                            formImport.pstrStatus = formImport.pintTestCount.ToString() & " " & TestName & "s match your selection criteria"
                            formImport.lblKeywordResults.Text = formImport.pstrStatus
                        Catch ex As Exception
                            ErrorHandler.HandleError(ex, formImport, "Error")
                        End Try

                        formImport.loadTestEvent.Set()
                End Select
            End SyncLock

            ' Set after the lock is released, so the next call waiting on threadEndEvent can
            ' proceed; a wizard-select pass reaches here having already set it once.
            formImport.threadEndEvent.Set()
        End Sub
    End Class
End Namespace
