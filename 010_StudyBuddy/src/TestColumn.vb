Imports System.Collections.Specialized

Public Class TestColumn
    Public TestGUID, Version, Token As String

    Public Sub New()
    End Sub
End Class

''' <summary>
''' Holds a listing of TestColumn objects.
''' The API may post information about multiple tests at once.
''' We organize that information in this class.
''' </summary>
Public Class TestColumnList
    ''' <summary>
    ''' The Collection is one-based, so Items adds 1 to let callers use zero-based indices.
    ''' </summary>
    Private TestColumnCollection As New Collection
    Private _isNew As Boolean = False

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Signifies whether the incoming data is new (Insert) or old (Update). Currently only one at a time.
    ''' </summary>
    Public Property IsNew() As Boolean
        Get
            Return _isNew
        End Get
        Set(ByVal Value As Boolean)
            _isNew = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds a test column, given the three major pieces of data.
    ''' </summary>
    Public Function Add(ByVal TestGUID As String, ByVal Version As String, ByVal Token As String) As TestColumn
        Dim NewColumn As New TestColumn
        NewColumn.TestGUID = TestGUID
        NewColumn.Version = Version
        NewColumn.Token = Token

        'Add to the Collection
        Return Add(NewColumn)
    End Function

    ''' <summary>
    ''' Adds an existing TestColumn object to the list.
    ''' </summary>
    Public Function Add(ByVal inColumn As TestColumn) As TestColumn
        'We add an existing persistable data object to the list
        TestColumnCollection.Add(inColumn)

        Return inColumn 'Convenient for method chaining
    End Function

    ''' <summary>
    ''' Removes an entry in the list.
    ''' </summary>
    Public Function Remove(ByVal index As Integer) As Object
        'We remove an existing persistable data object from the list
        TestColumnCollection.Remove(index + 1)
    End Function

    ''' <summary>
    ''' Allows us to enumerate the collection items.
    ''' </summary>
    Default Public ReadOnly Property Items(ByVal index As Integer) As TestColumn
        Get
            'We return the specified data object
            Return CType(TestColumnCollection.Item(index + 1), TestColumn)
        End Get
    End Property

    ''' <summary>
    ''' Given a Query String, converts it into our list of Test Columns.
    ''' </summary>
    Public Sub AddFromQueryString(ByVal coll As NameValueCollection)
        Dim i As Integer
        Dim NewIsNew As String = Me.IsNew.ToString

        ' TestGUID, Version and Token are all required. A missing key makes Split throw.
        Dim TestGUIDList As String = CStr(coll("TestGUID"))
        ' The three lists pair up by position. A Version or Token list shorter than TestGUID
        ' throws IndexOutOfRangeException, and extra entries are ignored. "a,b" gives two columns,
        ' and an empty string gives one column with empty values.
        Dim aryTestGUID() As String = TestGUIDList.Split(CChar(","))
        Dim VersionList As String = CStr(coll("Version"))
        Dim aryVersion() As String = VersionList.Split(CChar(","))
        Dim TokenList As String = CStr(coll("Token"))
        Dim aryToken() As String = TokenList.Split(CChar(","))

        NewIsNew = CStr(coll("New"))
        ' A missing or empty "New" leaves IsNew unchanged. Boolean.Parse accepts True/False in any
        ' case and throws on anything else.
        If NewIsNew IsNot Nothing AndAlso NewIsNew.Length > 0 Then
            Me.IsNew = Boolean.Parse(NewIsNew)
        End If

        ' Items are appended to any existing ones; InitFromQueryString clears first.
        For i = 0 To aryTestGUID.Length - 1 'Loop through all the items
            Me.Add(aryTestGUID(i), aryVersion(i), aryToken(i))
        Next

    End Sub

    ''' <summary>
    ''' A version of the Add that Clears the collection first.
    ''' </summary>
    Public Function InitFromQueryString(ByVal coll As NameValueCollection) As Object
        'We remove the existing items from the list
        Dim i As Integer
        ' A Collection is one-based, and removing from the end keeps the remaining indices valid.
        For i = TestColumnCollection.Count To 1 Step -1
            TestColumnCollection.Remove(i)
        Next
        Me.AddFromQueryString(coll)

    End Function

    ''' <summary>
    ''' Method returns a QueryString
    ''' </summary>
    ''' <returns>string is a query string.</returns>
    ''' <remarks>Method is used to pass an object of querystring into a webpage.</remarks>
    Public Function GetQueryStringParams() As String
        Dim params As String = ""

        'TestGUID is now a comma-delimited list.
        'Version is too.
        'Token is too.
        'Their order indicates which values tie together.

        Dim i As TestColumn

        params &= ""
        ' An empty list emits no TestGUID key, so reading the result back through
        ' AddFromQueryString fails.
        If TestColumnCollection.Count > 0 Then

            params &= "TestGUID="
            For Each i In TestColumnCollection
                ' Values are not URL-encoded. A comma inside a value splits it into extra entries
                ' when read back.
                params &= i.TestGUID.Trim
                params &= ","
            Next
            ' This drops the trailing comma.
            params = params.Substring(0, params.Length - 1)

            If params.Length > 0 Then params &= "&"

            params &= "Version="
            For Each i In TestColumnCollection
                params &= i.Version.Trim
                params &= ","
            Next
            params = params.Substring(0, params.Length - 1)

            If params.Length > 0 Then params &= "&"

            params &= "Token="
            For Each i In TestColumnCollection
                params &= i.Token.Trim
                params &= ","
            Next
            params = params.Substring(0, params.Length - 1)

        End If

        'IsNew is not comma-delimited.
        If Me.IsNew Then
            If params.Length > 0 Then params &= "&"
            params &= "New="
            params &= Me.IsNew.ToString

        End If

        Return params
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return TestColumnCollection.Count
        End Get
    End Property

End Class
