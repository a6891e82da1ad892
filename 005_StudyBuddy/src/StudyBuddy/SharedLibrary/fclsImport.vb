' Holds the state and plumbing of a wizard form that searches for tests, runs a purchase through a
' shopping cart and a web service client, and tracks downloaded pages and tests. The wizard page
' fields, search criteria, cart, purchase data and download tracking live here, and public
' properties expose some of them to outside code. Two wait handles let worker threads signal the
' form, and a user32 SendMessage declaration lets the form send raw messages to list-view windows.
Imports System.ComponentModel
Imports System.Threading
Imports StudyBuddy.Common
Imports StudyBuddy.Common.DownloadData
Imports StudyBuddy.BusinessLogic
Imports System.Runtime.InteropServices
Imports StudyBuddy.ControlLibrary
Imports StudyBuddy.SharedLibrary.WebServiceClient

Namespace StudyBuddy.SharedLibrary
Partial Public Class fclsImport
    Inherits StudyBuddyForm

#Region "  Protected Class Variables  "
    Friend WithEvents WizardSearch As UtilityLibrary.Wizards.WizardForm
    Friend WithEvents WelcomePage As UtilityLibrary.Wizards.WizardWelcomePage
    Friend WithEvents WizardSelect As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents WizardAddressInfo As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents WizardPurchaseInfo As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents WizardConfirmPurchase As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents WizardGradeLevel As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents WizardCategory As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents WizardTypes As UtilityLibrary.Wizards.WizardPageBase

#End Region

#Region "   Private Class Variables   "
    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent, so these objects
    ''' already exist when the controls are built.
    ''' </summary>
    Private mCriteria As New StudyBuddy.SharedLibrary.WebServiceClient.TestSearchCriteria
    Private mShoppingCart As New ShoppingCart()
    Private mWebService As New StudyBuddyWebService()
    Private mstrStatus As String
    Private mintTestCount As Integer
    ''' <summary>
    ''' Returned by reference through parlDownloadedPageStatus, so changes callers make to that list
    ''' show up here.
    ''' </summary>
    Private marlDownloadedPageStatus As New ArrayList()
    Private mintTotalPages As Integer
    Private mDownloadedTests As TestInfo()
    Private mPurchaseData As New PurchaseData()
    Private mdectotalPrice As Decimal
    Private mpurchasedTestsArrayList As New ArrayList()
#End Region

#Region " Windows API declarations for listviews "
    Private Const LVM_FIRST As Int32 = &H1000
    ''' <summary>
    ''' Win32 list-view messages are offsets from LVM_FIRST, so this is 4096 + 40 = 4136
    ''' (&amp;H1028), the message asking a list-view how many items fit in its visible area.
    ''' </summary>
    Private Const LVM_GETCOUNTPERPAGE As Int64 = LVM_FIRST + 40
#End Region

#Region " Class Constants "
    Public Const NUM_LISTVIEW_ROWS As Integer = 5
#End Region

#Region " Windows API functions for listbox selection "
    ''' <summary>
    ''' Binds to the ANSI entry point of user32 SendMessage, which delivers the message
    ''' synchronously and returns the window procedure's result.
    ''' </summary>
    Private Declare Function SendMessage _
        Lib "user32" Alias "SendMessageA" _
        (ByVal hwnd As IntPtr, _
         ByVal wMsg As Int32, _
         ByVal wParam As Int32, _
         ByVal lParam As Int32) _
         As Int32

    ''' <summary>
    ''' AppSettings returns Nothing when the key is absent from the configuration file, so both
    ''' values may be Nothing.
    ''' </summary>
    Private appId As String = System.Configuration.ConfigurationSettings.AppSettings("ApplicationID")
    Private updURI As String = System.Configuration.ConfigurationSettings.AppSettings("UpdateURI")
    Private CatsFirstTime As Boolean = True
    Private GradesFirstTime As Boolean = True
    Private LanguageFirstTime As Boolean = True
    Private RegionsFirstTime As Boolean = True
    Private TypesFirstTime As Boolean = True
    Private couponCode As String = ""

#End Region

#Region " Page level properties "
    Public Property pintTestCount() As Integer
        Get
            Return Me.mintTestCount
        End Get
        Set(ByVal Value As Integer)
            Me.mintTestCount = Value
        End Set
    End Property

    Public Property pintTotalPages() As Integer
        Get
            Return Me.mintTotalPages
        End Get
        Set(ByVal value As Integer)
            Me.mintTotalPages = value
        End Set
    End Property

    Public Property parlDownloadedPageStatus() As ArrayList
        Get
            Return marlDownloadedPageStatus
        End Get
        Set(ByVal value As ArrayList)
        End Set
    End Property

    Public Property pCriteria() As StudyBuddy.SharedLibrary.WebServiceClient.TestSearchCriteria
        Get
            Return mCriteria
        End Get
        Set(ByVal Value As StudyBuddy.SharedLibrary.WebServiceClient.TestSearchCriteria)
        End Set
    End Property

    Public Property pLanguageFirstTime() As Boolean
        Get
            Return LanguageFirstTime
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Property pWebService() As StudyBuddy.SharedLibrary.WebServiceClient.StudyBuddyWebService
        Get
            Return mWebService
        End Get
        Set(ByVal value As StudyBuddy.SharedLibrary.WebServiceClient.StudyBuddyWebService)
        End Set
    End Property

    Public Property pstrStatus() As String
        Get
            Return mstrStatus
        End Get
        Set(ByVal value As String)
            mstrStatus = value
        End Set
    End Property
#End Region

#Region " Shared Variables "
    ''' <summary>
    ''' Despite the region label, these are instance fields, one copy per form.
    ''' </summary>
    Private numChecked As Integer = 0
    Private bInCheckChanged As Boolean = False
#End Region

    ''' <summary>
    ''' Starts signaled, so the first WaitOne returns at once, and each later Set releases a single
    ''' waiter before resetting.
    ''' </summary>
    Public threadEndEvent As New System.Threading.AutoResetEvent(True)
    ''' <summary>
    ''' Starts unsignaled and, once Set, stays signaled for all waiters until Reset is called.
    ''' </summary>
    Public loadTestEvent As New System.Threading.ManualResetEvent(False)

    Private components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, only the base class cleanup runs and the designer container is
        ' left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
