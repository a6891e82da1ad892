Imports StudyBuddy.DataAccess
Imports System.Data

Public Class TestTypeList
  Inherits StudyBuddyDbPairList

#Region " Data "
  Private _test As TestVer
#End Region

#Region " Public interface "
  ''' <summary>
  ''' Copies the test's AutoSave setting and loads rows only when the test already has a key;
  ''' otherwise the list stays empty until Load is called after the key is set.
  ''' </summary>
  Public Sub New(ByVal tst As TestVer)
    MyBase.New(New ClientTableTestType)
    _test = tst
    AutoSave = tst.AutoSave

    If Not TestKey.IsEmpty Then Load()
  End Sub

  Public ReadOnly Property TestKey() As DataAccess.TestVerKey
    Get
      Return _test.Key
    End Get
  End Property

  Public Overrides Sub Load()
    ' An empty key is rejected with ArgumentException before the table key is touched.
    If TestKey.IsEmpty Then Throw New ArgumentException("Attempt to load a Test list with an empty test key")
    Table.Key = TestKey
    MyBase.Load()
  End Sub
#End Region

#Region " Private area "
  Protected ReadOnly Property TestTypeTable() As ClientTableTestType
    Get
      Return Table
    End Get
  End Property

  Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As Data.DataRow
    Dim testType As Types = obj
    Return TestTypeTable.TestTypeDataSet._Table.FindByTestIdTestVerTypeId( _
      TestKey.Guid, TestKey.Ver.Val, testType.Id)
  End Function

  ''' <summary>
  ''' Fills a row for the pair of this test version and a type: both test columns come from TestKey,
  ''' the third from the Types object's Id.
  ''' </summary>
  Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As Data.DataRow)
    Dim testType As Types = obj
    Dim typeRow As ClientDbTestType._TableRow = row

    typeRow.TestId = TestKey.TestId
    typeRow.TestVer = TestKey.TestVerVal
    typeRow.TypeId = testType.Id
  End Sub

  Protected Overrides Function GetObjectFromDataRow(ByVal row As Data.DataRow) As Object
    Dim typeRow As ClientDbTestType._TableRow = row
    Dim type As Types = Types.GetById(typeRow.TypeId)

    Return type
  End Function
#End Region

  ''' <summary>
  ''' Integer in, Types out via Types.GetById; Types in, its Id out; so GetPartner(3) and
  ''' GetPartner(Types.GetById(3)) map to each other.
  ''' </summary>
  Public Overrides Function GetPartner(ByVal obj As Object) As Object
    If obj.GetType Is GetType(Integer) Then
      Return Types.GetById(obj)
    Else
      Dim type As Types = obj
      Return type.Id
    End If

  End Function

End Class
