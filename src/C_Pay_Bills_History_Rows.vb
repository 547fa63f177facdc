''' <summary>
''' Builds pay-bills history rows across several payment files, with one column per file in the
''' order given. Each file's C_Payments are walked, and payments that share an ObjectKey fold into
''' one row whose column for that file accumulates the projected amount. Bill payments get their
''' outgo category name and list order from the bills and outgo category files; other groups get an
''' empty category and order 0. The distinct projection groups of added rows are collected, and both
''' groups and rows are sorted before the constructor returns.
''' </summary>
Public Class C_Pay_Bills_History_Rows
#Region "Private Declarations"
  Private moProjGroups As New List(Of M_Enums.ProjectionGroup)
  Private moRows As New List(Of C_Pay_Bills_History_Row)
#End Region
#Region "Constructors"
  Public Sub New(FilePaths As List(Of String))
    Dim oPayments As C_Payments = Nothing
    Dim iPathIndex As Integer = -1

    Dim iRowIndex As Integer
    Dim oRow As C_Pay_Bills_History_Row = Nothing

    Dim sParentKey As String = String.Empty
    Dim oBills As New C_Bills(M_Members.gtApp_Bills_Path)
    Dim oBill As C_Bill = Nothing
    Dim oOutgoCategories As New C_Outgo_Categorys(M_Members.gtApp_Outgo_Categories_Path)
    Dim oOutgoCat As C_Outgo_Category = Nothing
    Dim bExit As Boolean

    For Each Filepath As String In FilePaths
      'load payments for single month
      oPayments = New C_Payments(Filepath)
      ' iPathIndex starts at -1 so the first file maps to column 0. With three files, a payment of
      ' 100 in the first and 120 in the third for the same key gives that row the amounts 100, 0,
      ' 120.
      iPathIndex += 1
      For Each oPayment As C_Payment In oPayments.Items
        sParentKey = oPayment.ObjectKey
        'match to existing row - match parent key
        iRowIndex = moRows.FindIndex(Function(x As C_Pay_Bills_History_Row) x.ParentKey = sParentKey)
        If iRowIndex < 0 Then
          bExit = False
          'build new row
          If oPayment.ProjGroup = M_Enums.ProjectionGroup.BillPayments Then
            'get outgo category
            Try
              oBill = New C_Bill
              oBill = oBills.ItemByKey(oPayment.ObjectKey)
              oOutgoCat = New C_Outgo_Category
              oOutgoCat = oOutgoCategories.ItemByKey(oBill.OutgoCategoryKey)
            Catch ex As Exception
              MessageBox.Show("Unable to display complete history",
                              "Pay bills history",
                              MessageBoxButtons.OK,
                              MessageBoxIcon.Information)
              bExit = True
            End Try
          End If
          If Not bExit Then
            oRow = New C_Pay_Bills_History_Row(FilePaths.Count)
            With oRow
              'Set projected amount
              .Amount(iPathIndex) = oPayment.ProjectedAmount
              .ParentKey = oPayment.ObjectKey
              .ParentName = oPayment.Name
              Select Case oPayment.ProjGroup
                Case M_Enums.ProjectionGroup.BillPayments
                  .ParentOutgoCategory = oOutgoCat.Name
                  .OutgoCategoryListOrder = oOutgoCat.ListOrder
              Case Else
                .ParentOutgoCategory = String.Empty
                .OutgoCategoryListOrder = 0
              End Select
              .ProjGroup = oPayment.ProjGroup
            End With
            moRows.Add(oRow)
            ' A group is recorded only when a new row is actually added for it.
            If Me.moProjGroups.Contains(oPayment.ProjGroup) = False Then
              moProjGroups.Add(oPayment.ProjGroup)
            End If
          End If
        Else
          oRow = moRows(iRowIndex)
          'the Amount setter adds to the column
          oRow.Amount(iPathIndex) = oPayment.ProjectedAmount
          ' The name from the most recently processed file replaces the stored one.
          oRow.ParentName = oPayment.Name
          moRows(iRowIndex) = oRow
        End If
      Next
    Next
    oBill = Nothing
    oBills = Nothing
    oOutgoCat = Nothing
    oOutgoCategories = Nothing

    moProjGroups.Sort()
    ' Rows are ordered by projection group, then by outgo category list order, then by parent
    ' name.
    moRows.Sort(AddressOf RowComparer)
  End Sub
#End Region
#Region "Public Properties"
  Public ReadOnly Property Groups As List(Of M_Enums.ProjectionGroup)
    Get
      Return moProjGroups
    End Get
  End Property
  Public ReadOnly Property Rows As List(Of C_Pay_Bills_History_Row)
    Get
      Return moRows
    End Get
  End Property
#End Region
#Region "Private Methods"
  Private Function RowComparer(x As C_Pay_Bills_History_Row, y As C_Pay_Bills_History_Row) As Integer
    Dim iReturn As Integer = x.ProjGroup.CompareTo(y.ProjGroup)
    If iReturn = 0 Then
      iReturn = x.OutgoCategoryListOrder.CompareTo(y.OutgoCategoryListOrder)
    End If
    If iReturn = 0 Then
      iReturn = x.ParentName.CompareTo(y.ParentName)
    End If
    Return iReturn
  End Function
#End Region
End Class
