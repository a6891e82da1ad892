' Builds record keys that both identify a row and produce a row-select expression. Each concrete
' key owns a Filter and adds it to the base Filters list in its Init. It stores its value as that
' filter's Operand, so FilterExpression joins the filters' Expression strings with " and ". Keys
' compare and hash by their ToString text plus their exact runtime type. Reading the value of a
' key that is still marked empty throws through VerifyNotEmpty.
Imports System.Text

Public MustInherit Class Key

    Public MustOverride ReadOnly Property IsEmpty() As Boolean
    Public MustOverride Sub Clear()

    Public MustOverride Function Clone() As Key

    ''' <summary>
    ''' Hashing uses the same ToString text as Equals, so keys that compare equal also hash alike.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer

        Return Me.ToString().GetHashCode()
    End Function

    ''' <summary>
    ''' Equality needs the same runtime type and the same ToString text, so an IdKey and a GuidKey
    ''' never compare equal. For IdKey the column name plays no part, so keys of 5 on columns "Id"
    ''' and "ParentId" are equal.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean

        Return (Not obj Is Nothing AndAlso Me.GetType() Is obj.GetType() AndAlso _
            Me.ToString().Equals(obj.ToString()))
    End Function

    ''' <summary>
    ''' Called by the value getters; Clear and the parameterless constructors leave keys in this
    ''' state.
    ''' </summary>
    Protected Sub VerifyNotEmpty()
        If IsEmpty Then _
            Throw New InvalidOperationException( _
                "Attempt to retrieve the value of an empty key.")
    End Sub

    ' Only one filter is used by IdKey and GuidKey.  More complex keys can 
    ' overload FilterExpression and Filters to generate an expression used 
    ' in a row select.
    Private ReadOnly _filters As New ArrayList

    Private _filter As New Filter

    ''' <summary>
    ''' Returns the live list, so any filter a caller adds becomes part of FilterExpression.
    ''' </summary>
    Public ReadOnly Property Filters() As ArrayList
        Get
            Return _filters
        End Get
    End Property

    ' This generates a filter expression using and 'and' operator to combine
    ' however many filters are in the filter property.
    Public ReadOnly Property FilterExpression() As String
        Get
            ' One filter Id = 7 gives "Id = 7"; adding a filter Name = 'x' gives "Id = 7 and Name
            ' = 'x'"; no filters give an empty string.
            Dim builder As New StringBuilder
            Dim filter As Filter
            If Me.Filters.Count > 0 Then
                For Each filter In Me.Filters
                    If builder.Length > 0 Then _
                        builder.Append(" and ")
                    builder.Append(filter.Expression)
                Next
            End If
            Return builder.ToString
        End Get
    End Property

End Class

#Region "IdKey"

''' <summary>
''' Integer key whose value lives in its Filter's Operand; the empty flag is kept apart from the
''' value, so an empty key still carries -1.
''' </summary>
Public Class IdKey
    Inherits Key

    Private _filter As New Filter

    Private empty As Boolean = True

    Protected Overridable Sub SetEmpty(ByVal b As Boolean)
        empty = b
    End Sub

    Public Overrides ReadOnly Property IsEmpty() As Boolean
        Get
            Return empty
        End Get
    End Property

    Public ReadOnly Property Filter() As Filter
        Get
            Return _filter
        End Get
    End Property

    ''' <summary>
    ''' Registers the filter before setting its fields. Assigning Id here also clears the empty
    ''' flag, which the parameterless Init then sets again.
    ''' </summary>
    Private Sub Init(ByVal colName As String, ByVal op As String, ByVal _id As Integer)

        Me.Filters.Add(Me.Filter)
        Me.Filter.ColumnName = colName
        Me.Filter.Operator = op
        Me.Id = _id
    End Sub

    Private Sub Init()

        Init("Id", "=", -1)
        SetEmpty(True)
    End Sub

    Public Sub New()
        MyBase.New()
        Init()
    End Sub

    ''' <summary>
    ''' Init marks the key empty with -1, and the assignment to Id then marks it filled with i.
    ''' </summary>
    Public Sub New(ByVal i As Integer)
        MyBase.New()
        Init()
        Id = i
    End Sub

    ''' <summary>
    ''' Filters on a column the caller chooses and is filled at once, since Init assigns Id.
    ''' </summary>
    Public Sub New(ByVal colName As String, ByVal i As Integer)
        MyBase.New()
        Init(colName, "=", i)
    End Sub

    Public Property Id() As Integer
        Get
            VerifyNotEmpty()
            ' Throws InvalidOperationException while the key is empty, even though the Operand
            ' then holds -1.
            Return CType(Filter.Operand, Integer)
        End Get
        Set(ByVal Value As Integer)
            SetEmpty(False)
            Filter.Operand = Value
        End Set
    End Property

    Public Overrides Function ToString() As String

        ' Reads the Operand without VerifyNotEmpty, so an empty key gives "-1" and compares equal
        ' to a filled key whose Id is -1.
        Return Filter.Operand.ToString()
    End Function

    Public Overrides Sub Clear()
        ' Assigning Id clears the empty flag, so SetEmpty(True) has to follow it.
        Me.Id = -1
        SetEmpty(True)
    End Sub

    Public Overrides Function Clone() As Key
        ' Reading Id throws for an empty key, so only filled keys can be cloned; the copy keeps
        ' the column name.
        Return New IdKey(Filter.ColumnName, Id)
    End Function

End Class
#End Region

#Region "GuidKey"

''' <summary>
''' Key that keeps the Guid itself in a field and its text form in the filter's Operand, so the
''' filter's Expression quotes it as a string.
''' </summary>
Public Class GuidKey
    Inherits Key

    Private _guid As Guid = Guid.Empty

    Private _filter As New Filter

    Private empty As Boolean = True

    Protected Overridable Sub SetEmpty(ByVal b As Boolean)
        empty = b
    End Sub

    Public Overrides ReadOnly Property IsEmpty() As Boolean
        Get
            Return empty
        End Get
    End Property

    Public ReadOnly Property Filter() As Filter
        Get
            Return _filter
        End Get
    End Property

    Public Property Guid() As Guid
        Get
            VerifyNotEmpty()
            Return _guid
        End Get
        Set(ByVal Value As Guid)
            _guid = Value
            Filter.Operand = Value.ToString
            SetEmpty(False)
        End Set
    End Property

    Private Sub Init()

        Me.Filters.Add(Me.Filter)
        Me.Filter.ColumnName = "Id"
    End Sub

    Public Sub New()
        MyBase.New()
        Init()
    End Sub

    ''' <summary>
    ''' Sets the Guid before Init; Init only registers the filter and names the column, so the
    ''' Operand set here is kept.
    ''' </summary>
    Public Sub New(ByVal g As Guid)
        MyBase.New()
        Guid = g
        Init()
    End Sub

    Public Overrides Function ToString() As String
        ' Uses the field rather than the checked getter, so an empty key gives the text of
        ' Guid.Empty.
        Return _guid.ToString()
    End Function

    Public Overrides Sub Clear()
        ' The assignment marks the key filled again, so SetEmpty(True) must come after it.
        Me.Guid = Guid.Empty
        SetEmpty(True)
    End Sub

    Public Overrides Function Clone() As Key
        ' Throws for an empty key through the Guid getter.
        Return New GuidKey(Me.Guid)
    End Function

End Class
#End Region

''' <summary>
''' A single column-operator-operand condition; the default values form "1 = 1".
''' </summary>
Public Class Filter

    ' Public properties to build filter
    Public ColumnName As String = "1"
    Public [Operator] As String = "="
    Public Operand As Object = 1

    ' Public filter properties
    Public Sub New()

        MyBase.New()
    End Sub

    Public Sub New(ByVal cn As String, ByVal op1 As String, ByVal op2 As Object)

        MyBase.New()
        ColumnName = cn
        [Operator] = op1
        Operand = op2
    End Sub

    Public Sub New(ByVal ex As String)

        MyBase.New()
        Expression = ex
    End Sub

    Public Property Expression() As String

        Get
            Dim builder As New StringBuilder
            builder.Append(ColumnName)
            builder.Append(" ")
            builder.Append([Operator])
            builder.Append(" ")
            ' String operands are quoted, with embedded single quotes doubled, so O'Brien becomes
            ' 'O''Brien'. Any other operand is written with ToString, and a Nothing operand fails
            ' on GetType.
            If Operand.GetType() Is GetType(String) Then
                builder.Append("'")
                builder.Append(Operand.ToString().Replace("'", "''"))
                builder.Append("'")
            Else
            builder.Append(Operand.ToString())
            End If
            Return builder.ToString()
        End Get

        Set(ByVal Value As String)
            If Value Is Nothing Then _
                Throw New ArgumentNullException( _
                    "Filter.Expression must be non-null.")

            ' Splits on single spaces and needs exactly three tokens, so operands containing
            ' spaces, or doubled spaces, are rejected. The operand is kept as a string, so setting
            ' "Id = 5" reads back as "Id = '5'".
            Dim tokens As Object() = Value.Split(New Char() {" "c})
            If tokens.Length <> 3 Then Throw New ArgumentException( _
                "Invalid Filter.Expression: '" & Value & "'.")

            ColumnName = CType(tokens(0), String)
            [Operator] = CType(tokens(1), String)
            Operand = tokens(2)
        End Set

    End Property

    Public Overrides Function ToString() As String

        Return Expression
    End Function

End Class
