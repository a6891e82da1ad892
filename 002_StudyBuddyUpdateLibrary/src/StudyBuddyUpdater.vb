' Runs background content updates through the Updater Application Block in a fixed order: ads,
' then promo ads, then installed tests, then the application itself, each fetched from the
' configured update URI with a query string. Each public entry point starts UpdateThreadClass on a
' background thread, which asks the updater for manifests. When a stage finds none, the thread
' moves on to the next stage itself; otherwise the chain resumes from the ActivationCompleted
' handler once the whole batch is activated. Finished downloads are counted in
' manifestsToBeActivated against applicableManifests and activated together, and UpdateFor tells
' the shared handlers what to do with each batch. GetTests blocks on getTestsDone until its batch
' ends or fails.
Imports StudyBuddy.BusinessLogic
Imports System.IO
Imports Microsoft.ApplicationBlocks.Updater
Imports System.Configuration
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Stages of the update chain, in the order UpdateThreadClass walks them.
''' </summary>
Public Enum UpdateType
    UpdateAds
    UpdateAdsPromo
    UpdateExistingTests
    UpdateApplication
End Enum
''' <summary>
''' Carries the stage to run and the owning updater onto a worker thread. A False check result
''' starts the following stage at once, while True leaves the next step to
''' updater_ActivationCompleted.
''' </summary>
Public Class UpdateThreadClass
    Public type As UpdateType
    Public stdBdUpdater As StudyBuddyUpdater
    Public result As Object
    Public Sub UpdateThread()
        Try
            ' Worked case: if the Ads stage finds no ad manifests, result is False and
            ' UpdateAdsPromo starts the promo stage on a new thread. With one ad manifest, result
            ' is True and the Select exits, so the promo stage follows only after that download is
            ' activated.
            Select Case type
                Case UpdateType.UpdateAds
                    result = stdBdUpdater.UpdateAds("Ads")
                    If Not result Then
                        result = stdBdUpdater.UpdateAdsPromo()
                    Else
                        Exit Select
                    End If
                Case UpdateType.UpdateAdsPromo
                    result = stdBdUpdater.UpdateAds("AdsPromo")
                    If Not result Then
                        result = stdBdUpdater.UpdateExistingTests()
                    Else
                        Exit Select
                    End If
                Case UpdateType.UpdateExistingTests
                    ' Existing tests are checked through their query string; when nothing is
                    ' pending, the application check runs right here on this same thread.
                    result = stdBdUpdater.UpdateApplication(TestVer.ExistingTests, False)
                    If Not result Then
                        result = stdBdUpdater.UpdateApplication()
                    Else
                        Exit Select
                    End If
                Case UpdateType.UpdateApplication
                    ' Nothing is chained after the application stage.
                    Exit Select
            End Select
        Catch ex As Exception
            ' Exceptions from any stage are reported through the owning form, so the worker thread
            ' ends without throwing.
            stdBdUpdater.Frm.HandleError(ex, "Error")
        End Try
    End Sub
End Class
Partial Public Class StudyBuddyUpdater
    ''' <summary>
    ''' Read from app settings when the type is first used, then overwritten by every constructor
    ''' call; being Shared, the latest constructor arguments apply to all instances.
    ''' </summary>
    Private Shared appID As String = ConfigurationSettings.AppSettings("ApplicationID")
    Private Shared updURI As String = ConfigurationSettings.AppSettings("UpdateURI")
    ''' <summary>
    ''' WithEvents wires the updater_* handlers below to whatever manager the constructor stores
    ''' here.
    ''' </summary>
    Private WithEvents updater As ApplicationUpdaterManager = Nothing
    Delegate Sub ACT_INITEventHandler(ByVal Message As String)
    ''' <summary>
    ''' Each ACT_ and DNLD_ event relays one updater callback as a message naming the manifest id;
    ''' ACT_INIT uses the declared delegate type with the same String signature.
    ''' </summary>
    Event ACT_COMPLETED(ByVal Message As String)
    Event ACT_ERROR(ByVal Message As String)
    Event ACT_INITABORT(ByVal Message As String)
    Event ACT_STARTED(ByVal Message As String)
    Event ACT_INIT As ACT_INITEventHandler
    Event DNLD_COMPLETED(ByVal Message As String)
    Event DNLD_ERROR(ByVal Message As String)
    Event DNLD_PRG(ByVal BytesTransferred As Integer, ByVal BytesTotal As Integer)
    Event DNLD_START(ByVal Message As String)
    Private Delegate Sub Restart()
    Private manifests() As Manifest
    Private eventList As New Collection()
    ' Maintain a consolidated list of downloaded manifests
    ' which would be used for activation.
    Private manifestsToBeActivated As New ArrayList
    ' Set to a non-zero value when download begins.
    ' Whenever manifestsToBeActivated.Count equals
    ' applicableManifests, activation should be initiated.
    Private applicableManifests As Integer = 0
    Private _token As String = ""
    Private Enum UpdateReason
        Application
        Test
        NewTest
        Ads
        AdsPromo
        Files
        UtilDownload
    End Enum
    ''' <summary>
    ''' Set just before each BeginDownload and read by the activation handlers to decide how to
    ''' finish the batch.
    ''' </summary>
    Private UpdateFor As UpdateReason
    Private _frm As StudyBuddyForm
    ReadOnly Property Frm() As StudyBuddyForm
        Get
            Return _frm
        End Get
    End Property
    ''' <summary>
    ''' Copied onto each test imported from a new-purchase download.
    ''' </summary>
    Property Token() As String
        Get
            Return _token
        End Get
        Set(ByVal Value As String)
            _token = Value
        End Set
    End Property
    Private Delegate Function MessageBoxDelegate(ByVal text As String, ByVal caption As String, ByVal btns As System.Windows.Forms.MessageBoxButtons, ByVal icon As System.Windows.Forms.MessageBoxIcon) As DialogResult

    ''' <summary>
    ''' Checks for test downloads matching tclIn's query parameters; when manifests come back, it
    ''' starts an asynchronous download and returns True. False means nothing was found or an
    ''' exception was reported. A pathToDownload redirects every manifest's application location and
    ''' tags the batch UtilDownload, which skips test import on activation.
    ''' </summary>
    Public Function UpdateApplication(ByVal tclIn As TestColumnList, Optional ByVal IsNewPurchase As Boolean = False, Optional ByVal pathToDownload As String = Nothing) As Boolean
        UpdateApplication = False
        Dim tests As String = tclIn.GetQueryStringParams
        Dim updURIPlusTests As String = updURI & "?" & tests
        Dim info As New Uri(updURIPlusTests)
        Try
            Dim m As Manifest()
            ' Updater resolves to the updater field, since VB identifiers are case-insensitive.
            m = Updater.CheckForUpdates(info)
            ' Clear list of previously downloaded manifests.
            manifestsToBeActivated.Clear()
            ' Update applicable manifests for this call.
            applicableManifests = m.Length
            ' An empty array leaves applicableManifests at zero and returns False without
            ' downloading.
            If m.Length > 0 Then
                Dim DoUpdate As Boolean
                If Not IsNewPurchase Then
                    DoUpdate = True
                Else
                    DoUpdate = True
                End If
                If DoUpdate Then
                    Dim man As Manifest
                    For Each man In m
                        man.Apply = True
                        If pathToDownload IsNot Nothing Then
                            man.Application.Location = pathToDownload
                        End If
                    Next

                    If pathToDownload IsNot Nothing Then
                        UpdateFor = UpdateReason.UtilDownload
                    Else
                        If IsNewPurchase Then
                            UpdateFor = UpdateReason.NewTest
                        Else
                            UpdateFor = UpdateReason.Test
                        End If
                    End If

                    ' Starts the download asynchronously; progress, completion and errors arrive
                    ' through the updater_* handlers.
                    Updater.BeginDownload(m)
                    UpdateApplication = True
                End If
            End If
        Catch ex As Exception
            ErrorHandler.HandleError(ex, _frm, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Checks the bare update URI, with no query parameters, and tags the batch Application, so an
    ''' aborted activation leads to RestartMsg.
    ''' </summary>
    Public Function UpdateApplication() As Boolean
        UpdateApplication = False
        Dim info As New Uri(updURI)
        Try
            Dim m As Manifest()
            m = Updater.CheckForUpdates(info)
            ' Clear list of previously downloaded manifests.
            manifestsToBeActivated.Clear()
            ' Update applicable manifests for this call.
            applicableManifests = m.Length
            If m.Length > 0 Then
                Dim man As Manifest
                For Each man In m
                    man.Apply = True
                Next
                UpdateFor = UpdateReason.Application
                Updater.BeginDownload(m)
                UpdateApplication = True
            End If
        Catch ex As Exception
            ErrorHandler.HandleError(ex, _frm, "Error")
        End Try
    End Function
    ''' <summary>
    ''' AdsParam becomes the query key: "Ads" yields "?Ads=1" and tags the batch Ads, while any
    ''' other value, such as "AdsPromo", tags it AdsPromo. The function returns True only when a
    ''' download was started.
    ''' </summary>
    Public Function UpdateAds(ByVal AdsParam As String) As Boolean
        UpdateAds = False
        Dim uriString As String = updURI & "?" & AdsParam & "=1"

        Try
            Dim m() As Manifest
            m = Updater.CheckForUpdates(New Uri(uriString))
            manifestsToBeActivated.Clear()
            applicableManifests = m.Length
            If m.Length > 0 Then
                Dim man As Manifest
                For Each man In m
                    man.Apply = True
                Next
                If AdsParam = "Ads" Then
                    UpdateFor = UpdateReason.Ads
                Else
                    UpdateFor = UpdateReason.AdsPromo
                End If
                Updater.BeginDownload(m)
                UpdateAds = True
            End If
        Catch ex As Exception
            ErrorHandler.HandleError(ex, _frm, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Stores the form for error reporting and takes the manager for appID. Assigning it to the
    ''' WithEvents field is what hooks up the event handlers.
    ''' </summary>
    Public Sub New(ByVal ApplicationID As String, ByVal UpdateServerURI As String, ByVal frm As StudyBuddyForm)
        MyBase.New()
        _frm = frm
        appID = ApplicationID
        updURI = UpdateServerURI
        Dim updtr As ApplicationUpdaterManager
        updtr = ApplicationUpdaterManager.GetUpdater(appID)
        updater = updtr
    End Sub
    ''' <summary>
    ''' Zeroes the activation counter before Activate, so ActivationCompleted counts this batch from
    ''' one. The ArrayList is copied to a Manifest array for the call.
    ''' </summary>
    Private Sub ActivateCall()

        activatedManifests = 0
        updater.Activate(CType(manifestsToBeActivated.ToArray(GetType(Manifest)), Manifest()))
        ' Activation is called for this set of downloads.
        ' Reset the list of manifests to be activated for
        ' the next set.
        manifestsToBeActivated.Clear()
    End Sub
    Private Sub UpdateList(ByVal displayString As String)
        ' This overload of the Add method takes the string to be
        ' displayed in the list, the key to retrieve the object,
        ' and defaults for the position in the list and the
        ' display string. 
        eventList.Add(displayString, Nothing, Nothing, Nothing)

    End Sub
    Private Sub updater_DownloadStarted(ByVal sender As Object, ByVal e As DownloadStartedEventArgs) Handles updater.DownloadStarted
        UpdateList("DownloadStarted for manifest: " & CType(e, ManifestEventArgs).Manifest.ManifestId.ToString())
    End Sub
    Private Sub updater_DownloadProgress(ByVal sender As Object, ByVal e As DownloadProgressEventArgs) Handles updater.DownloadProgress
        ' Forwards the byte counts as DNLD_PRG, narrowing both to Integer with CInt.
        RaiseEvent DNLD_PRG(CInt(CType(e, BaseDownloadProgressEventArgs).BytesTransferred), CInt(CType(e, BaseDownloadProgressEventArgs).BytesTotal))
    End Sub
    Private Sub updater_DownloadCompleted(ByVal sender As Object, ByVal e As ManifestEventArgs) Handles updater.DownloadCompleted
        UpdateList("DownloadCompleted for manifest: " & e.Manifest.ManifestId.ToString())
        RaiseEvent DNLD_COMPLETED("DownloadCompleted for manifest: " & e.Manifest.ManifestId.ToString())

        ' Get the manifest object for the manifest for which
        ' download is completed. This object is stored for
        ' later use by the Activate call.
        manifestsToBeActivated.Add(e.Manifest)

        ' If all the downloads are complete, then the application
        ' should initiate activation.
        Try
            ' With applicableManifests at 3, the first two completions only queue their manifests,
            ' and the third triggers ActivateCall for all three.
            If manifestsToBeActivated.Count = applicableManifests Then
                ActivateCall()
            End If
        Catch ex As Exception
            ErrorHandler.HandleError(ex, _frm, "Error")
        End Try

    End Sub
    Private Sub updater_DownloadError(ByVal sender As Object, ByVal e As ManifestErrorEventArgs) Handles updater.DownloadError
        UpdateList("DownloadError for manifest: " & CType(e, ManifestEventArgs).Manifest.ManifestId.ToString() & vbLf & e.Exception.Message)
        RaiseEvent DNLD_ERROR("DownloadError for manifest: " & CType(e, ManifestEventArgs).Manifest.ManifestId.ToString() & vbLf & e.Exception.Message)
        ' getTestsDone releases GetTests, also when it reaches WaitOne later. The shared event's
        ' immediate Reset clears its signal when nobody was waiting.
        getTestsEndEvent.Set()
        getTestsEndEvent.Reset()
        getTestsDone.Set()
    End Sub
    Private Sub updater_ActivationInitializing(ByVal sender As Object, ByVal e As ManifestEventArgs) Handles updater.ActivationInitializing
        UpdateList("ActivationInitializing for manifest: " & e.Manifest.ManifestId.ToString())
        RaiseEvent ACT_INIT("ActivationInitializing for manifest: " & e.Manifest.ManifestId.ToString())
    End Sub
    Private Sub updater_ActivationStarted(ByVal sender As Object, ByVal e As ManifestEventArgs) Handles updater.ActivationStarted
        UpdateList("ActivationStarted for manifest: " & e.Manifest.ManifestId.ToString())
        RaiseEvent ACT_STARTED("ActivationStarted for manifest: " & e.Manifest.ManifestId.ToString())
    End Sub
    Private Sub updater_ActivationInitializationAborted(ByVal sender As Object, ByVal e As ManifestEventArgs) Handles updater.ActivationInitializationAborted
        UpdateList("ActivationInitializationAborted for manifest: " & e.Manifest.ManifestId.ToString())
        RaiseEvent ACT_INITABORT("ActivationInitializationAborted for manifest: " & e.Manifest.ManifestId.ToString())

        Try
            ' The restart prompt is offered only when the aborted batch was an application update;
            ' other batches just log and signal.
            If UpdateFor = UpdateReason.Application Then
                RestartMsg()
            End If
        Catch ex As Exception
            ErrorHandler.HandleError(ex, _frm, "Error")
        End Try
        ' Same end signalling as on a download error, so a blocked GetTests returns after an
        ' abort.
        getTestsEndEvent.Set()
        getTestsEndEvent.Reset()
        getTestsDone.Set()
    End Sub
    Private Sub updater_ActivationError(ByVal sender As Object, ByVal e As ManifestErrorEventArgs) Handles updater.ActivationError
        UpdateList("ActivationError for manifest: " & CType(e, ManifestEventArgs).Manifest.ManifestId.ToString() & vbLf & e.Exception.Message)
        RaiseEvent ACT_ERROR("ActivationError for manifest: " & CType(e, ManifestEventArgs).Manifest.ManifestId.ToString() & vbLf & e.Exception.Message)
        ' An activation error ends the wait in GetTests the same way.
        getTestsEndEvent.Set()
        getTestsEndEvent.Reset()
        getTestsDone.Set()
    End Sub

    ''' <summary>
    ''' Shared by every updater instance, so an end signal from any of them releases a thread
    ''' blocked on it.
    ''' </summary>
    Public Shared getTestsEndEvent As New AutoResetEvent(False)
    ' Set once this instance's download has ended; it stays set so a later WaitOne still returns.
    Private getTestsDone As New ManualResetEvent(False)
    ' Activations completed for the current batch.
    Private activatedManifests As Integer = 0
    Private Sub updater_ActivationCompleted(ByVal sender As Object, ByVal e As ActivationCompleteEventArgs) Handles updater.ActivationCompleted

        UpdateList("ActivationCompleted for manifest: " & CType(e, ManifestEventArgs).Manifest.ManifestId.ToString())
        RaiseEvent ACT_COMPLETED("ActivationCompleted for manifest: " & CType(e, ManifestEventArgs).Manifest.ManifestId.ToString())

        ' Interlocked.Increment returns the new count, so only the completion that brings it to
        ' applicableManifests is the last. With two manifests, the first returns 1 and the second
        ' returns 2.
        Dim lastActivated As Boolean = (Interlocked.Increment(activatedManifests) = applicableManifests)
        ' Pulsed on every completion, not just the last one.
        getTestsEndEvent.Set()
        getTestsEndEvent.Reset()
        If lastActivated Then getTestsDone.Set()

        Try
            ' Test batches import each downloaded .zip through TestVer.Import; new purchases also
            ' stamp Token on each imported test.
            If UpdateFor = UpdateReason.NewTest Or UpdateFor = UpdateReason.Test Then
                ' import new tests
                Dim fm As FileManifest
                Dim tv As TestVer
                For Each fm In CType(e, ManifestEventArgs).Manifest.Files
                    ' A relative path under the Downloads folder, joined with the manifest file's
                    ' Source name.
                    Dim fi As New FileInfo(Path.Combine("Downloads", fm.Source))

                    If fi.Extension = ".zip" Then
                        tv = TestVer.Import(fi.FullName)
                        If UpdateFor = UpdateReason.NewTest Then
                            tv.Token = Me.Token
                        End If

                    End If
                Next

                If UpdateFor = UpdateReason.NewTest Then
                    ' Runs for each completed manifest of a new purchase, so a batch of two shows
                    ' it twice.
                    FormMessageBox("Your new tests were downloaded and installed successfully.", StudyBuddyResources.Resources.AppName & " - Test Update Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

            ' The stage chain continues only after the whole batch is activated. Ads lead to promo
            ' ads, promo ads to existing tests, and a test batch to the application check; NewTest
            ' and UtilDownload batches end here.
            If lastActivated AndAlso UpdateFor = UpdateReason.Ads Then UpdateAdsPromo()
            If lastActivated AndAlso UpdateFor = UpdateReason.AdsPromo Then UpdateExistingTests()
            If lastActivated AndAlso UpdateFor = UpdateReason.Test Then
                If Not UpdateApplication() Then
                End If
            End If
        Catch ex As Exception
            ErrorHandler.HandleError(ex, _frm, "Error")
            ' The error box is shown only for new purchases; other failures are just reported.
            If UpdateFor = UpdateReason.NewTest Then
                FormMessageBox("There was an error installing your new tests.", "Test Install Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    Public Function UpdateAll() As Boolean
        ' Starts the full chain from the ads stage.
        Return UpdateAds()
    End Function
    ''' <summary>
    ''' Each stage launcher runs UpdateThreadClass on a background thread, which does not keep the
    ''' process alive, and returns without waiting for it.
    ''' </summary>
    Public Function UpdateAds() As Boolean
        Dim ut As New UpdateThreadClass
        ut.stdBdUpdater = Me
        ut.type = UpdateType.UpdateAds
        Dim tds As New Thread(New ThreadStart(AddressOf ut.UpdateThread))
        tds.IsBackground = True
        tds.Start()
    End Function
    ''' <summary>
    ''' Starts the chain from the promo-ads stage.
    ''' </summary>
    Public Function UpdateAdsPromo() As Boolean
        Dim ut As New UpdateThreadClass
        ut.stdBdUpdater = Me
        ut.type = UpdateType.UpdateAdsPromo
        Dim tds As New Thread(New ThreadStart(AddressOf ut.UpdateThread))
        tds.IsBackground = True
        tds.Start()
    End Function
    ''' <summary>
    ''' Starts the chain from the existing-tests stage.
    ''' </summary>
    Public Function UpdateExistingTests() As Boolean
        Dim ut As New UpdateThreadClass
        ut.stdBdUpdater = Me
        ut.type = UpdateType.UpdateExistingTests
        Dim tds As New Thread(New ThreadStart(AddressOf ut.UpdateThread))
        tds.IsBackground = True
        tds.Start()
    End Function
    ''' <summary>
    ''' Defaults to True. Boolean.Parse accepts "true" or "false" in any case; a missing or
    ''' unparsable setting is reported and updates stay on.
    ''' </summary>
    Public Shared ReadOnly Property DoUpdates() As Boolean
        Get
            DoUpdates = True
            Try
                DoUpdates = Boolean.Parse(ConfigurationSettings.AppSettings("DoUpdates"))
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Nothing, "Error")
            End Try
        End Get
    End Property
    ''' <summary>
    ''' When updates are enabled, builds an updater from the shared settings and starts the full
    ''' chain from ads.
    ''' </summary>
    Public Shared Function Update(ByVal frm As StudyBuddyForm) As Boolean
        Update = False
        If DoUpdates Then
            ' Do the updates in the background
            Dim tvl As TestVerList
            Dim tl As TestList
            tvl = TestVer.All()
            tl = Test.All()
            Dim upd As New StudyBuddyUpdater(appID, updURI, frm)
            Update = upd.UpdateAll()
        End If
    End Function
    ''' <summary>
    ''' Same as Update but starts at the existing-tests stage, skipping both ad stages.
    ''' </summary>
    Public Shared Function UpdateAllExceptAds(ByVal frm As StudyBuddyForm) As Boolean
        UpdateAllExceptAds = False
        If DoUpdates Then
            ' Do the updates in the background
            Dim tvl As TestVerList
            Dim tl As TestList
            tvl = TestVer.All()
            tl = Test.All()
            Dim upd As New StudyBuddyUpdater(appID, updURI, frm)
            UpdateAllExceptAds = upd.UpdateExistingTests()
        End If
    End Function

    ''' <summary>
    ''' Starts a new-purchase download without waiting. The token stays on the instance until
    ''' ActivationCompleted stamps it on each imported test, and UpdateApplication's result is
    ''' discarded.
    ''' </summary>
    Public Shared Sub GetNewTests(ByVal tcl As TestColumnList, ByVal token As String, ByVal frm As StudyBuddyForm)
        Dim upd As New StudyBuddyUpdater(appID, updURI, frm)
        upd.Token = token
        upd.UpdateApplication(tcl, True)
    End Sub
    ''' <summary>
    ''' Synchronous download to Path. It returns False at once when no download was started,
    ''' otherwise True once the batch has ended.
    ''' </summary>
    Public Shared Function GetTests(ByVal tcl As TestColumnList, ByVal Path As String, ByVal frm As StudyBuddyForm) As Boolean
        Dim upd As New StudyBuddyUpdater(appID, updURI, frm)
        If upd.UpdateApplication(tcl, True, Path) Then
            ' Blocks the caller until the last activation, a download error, an activation error
            ' or an aborted activation sets getTestsDone.
            upd.getTestsDone.WaitOne()
            Return True
        Else
            Return False
        End If
    End Function
End Class
