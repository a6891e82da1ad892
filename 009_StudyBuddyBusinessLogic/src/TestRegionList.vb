Imports StudyBuddy.DataAccess
Imports System.Data

Public Class TestRegionList
  Inherits StudyBuddyDbPairList

#Region " Data "
  ''' <summary>
  ''' Owning test version; TestKey re-reads its Key on every access, so the list follows the test's
  ''' current key.
  ''' </summary>
  Private _test As TestVer
#End Region

#Region " Public interface "
  Public Sub New(ByVal tst As TestVer)
    MyBase.New(New ClientTableTestRegion)
    _test = tst
    AutoSave = tst.AutoSave

    ' A test with an empty key has nothing to load yet, so construction skips Load rather than
    ' letting it throw.
    If Not TestKey.IsEmpty Then Load()
  End Sub

  Public ReadOnly Property TestKey() As DataAccess.TestVerKey
    Get
      Return _test.Key
    End Get
  End Property

  Public Overrides Sub Load()
    If TestKey.IsEmpty Then Throw New ArgumentException("Attempt to load a Test list with an empty test key")
    ' The key is set on the table before MyBase.Load, so the base load runs with this test
    ' version's key in place.
    Table.Key = TestKey
    MyBase.Load()
  End Sub
#End Region

#Region " Private area "
  Protected ReadOnly Property TestRegionTable() As ClientTableTestRegion
    Get
      Return Table
    End Get
  End Property

  Protected Overrides Function FindDataRowByObject(ByVal obj As Object) As Data.DataRow
    Dim testRegion As NewRegion = obj
    Return TestRegionTable.TestRegionDataSet._Table.FindByTestIdTestVerRegionId( _
      TestKey.Guid, TestKey.Ver.Val, testRegion.Id)
  End Function

  Protected Overrides Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As Data.DataRow)
    Dim testRegion As NewRegion = obj
    Dim regionRow As ClientDbTestRegion._TableRow = row

    regionRow.TestId = TestKey.TestId
    regionRow.TestVer = TestKey.TestVerVal
    regionRow.RegionId = testRegion.Id
  End Sub

  Protected Overrides Function GetObjectFromDataRow(ByVal row As Data.DataRow) As Object
    Dim regionRow As ClientDbTestRegion._TableRow = row
    Dim testRegion As NewRegion = NewRegion.GetById(regionRow.RegionId)

    Return testRegion
  End Function
#End Region

  ''' <summary>
  ''' Converts in both directions: an Integer is taken as a region id and returns that NewRegion,
  ''' anything else is cast to NewRegion and returns its Id, so GetPartner(5) yields region 5 and
  ''' GetPartner(region 5) yields 5; a Nothing argument fails at obj.GetType.
  ''' </summary>
  Public Overrides Function GetPartner(ByVal obj As Object) As Object
    If obj.GetType Is GetType(Integer) Then
      Return NewRegion.GetById(obj)
    Else
      Dim testRegion As NewRegion = obj
      Return testRegion.Id
    End If

  End Function

End Class
