Imports System.Xml.Serialization

''' <summary>
''' One dated net worth snapshot. The date is held as a string, and that string is what goes to XML.
''' </summary>
Public Class C_NetWorthUpdate
   ' Coding Status: Complete 04/19/21

   ' *************************************************************************************************
   ' * This class saves periodic summary updates of the Net Worth statements prepared and set up    *
   ' * in pages Assets Summary and Liabilities Summary (Home finance), Securities and Retirement     *
   ' * (Investing - summary section), Adjustments and Accounting (Manage Property and Costs).        *
   ' *************************************************************************************************
   Private mtUpdateDate As String = String.Empty
   Private mtKey As String = String.Empty
   Private mcAssets As Decimal = 0
   Private mcLiabilities As Decimal = 0
   Private mcNetWorth As Decimal = 0

   ''' <summary>
   ''' A new snapshot gets a key at construction, which the collection may replace on a collision.
   ''' </summary>
   Public Sub New()
      Dim keyGenerator As New C_Key
      mtKey = keyGenerator.Key
   End Sub

   Public Property Assets() As Decimal
      Get
         Return mcAssets
      End Get
      Set(ByVal value As Decimal)
         mcAssets = value
      End Set
   End Property

   Public Property Key() As String
      Get
         Return mtKey
      End Get
      Set(ByVal Value As String)
         mtKey = Value
      End Set
   End Property

   Public Property Liabilities() As Decimal
      Get
         Return mcLiabilities
      End Get
      Set(ByVal value As Decimal)
         mcLiabilities = value
      End Set
   End Property

   Public Property NetWorth() As Decimal
      Get
         Return mcNetWorth
      End Get
      Set(ByVal value As Decimal)
         mcNetWorth = value
      End Set
   End Property

   ''' <summary>
   ''' The Date form is kept out of XML, so only UpdateDateSortDate is saved and loaded.
   ''' </summary>
   <XmlIgnore()> _
   Public Property UpdateDate() As Date
      Get
         ' Try to convert the string value to Date type.
         If mtUpdateDate.Length > 0 Then
            Dim dateConv As New C_DateMethods
            Return dateConv.BuildDate(mtUpdateDate)
         Else
            ' Nothing here is the default Date value, Date.MinValue.
            Return Nothing
         End If
      End Get
      Set(ByVal Value As Date)
         ' Clearing first means a value that fails the test below leaves no date stored.
         mtUpdateDate = String.Empty

         ' Attempt to convert the value passed into the property.
         If Value <> Nothing AndAlso IsDate(Value) = True Then
            Dim oDateConv As New C_DateMethods
            mtUpdateDate = oDateConv.ConvertToSortDate(Value)
         End If
      End Set
   End Property

   ''' <summary>
   ''' This string is what the collection's Add compares to detect a snapshot for the same date.
   ''' </summary>
   Public Property UpdateDateSortDate() As String
      Get
         Return mtUpdateDate
      End Get
      Set(ByVal Value As String)
         mtUpdateDate = Value
      End Set
   End Property
End Class
