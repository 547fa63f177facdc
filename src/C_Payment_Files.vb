''' <summary>
''' Lists the payment files in a data folder and, for each one, the projection date of its first
''' payment. LoadFiles fills two parallel lists from a single directory scan, opening every matching
''' file through C_Payments. The constructor and the DataFolder setter both call it, and every other
''' member reads those lists or derives values from them.
''' </summary>
Public Class C_Payment_Files


	Private moFilePaths As List(Of String)
	Private moActualProjColDates As List(Of String)
  Private mtDataFolder As String

  Public Sub New()
    moFilePaths = New List(Of String)
    moActualProjColDates = New List(Of String)
    ' The folder is scanned here and again whenever DataFolder is set.
    mtDataFolder = gtApp_Data_Folder
    LoadFiles()
  End Sub

  Private Sub LoadFiles()
    moFilePaths.Clear()
    moActualProjColDates.Clear()
		Dim loPayments As C_Payments = Nothing
		Dim loPayment As C_Payment = Nothing
    ' DirectoryInfo.GetFiles throws if the folder does not exist, so both the constructor and
    ' DataFolder need a valid path.
    Dim loDI As New IO.DirectoryInfo(mtDataFolder)
		Dim loBP As New C_BuildPaths
    For Each loFI As IO.FileInfo In loDI.GetFiles(loBP.PaymentsFilePrefix & "*.xml")
      moFilePaths.Add(loFI.FullName)
      loPayments = New C_Payments(loFI.FullName)
      If loPayments.Items.Count > 0 Then
        loPayment = loPayments.Item(0)
        moActualProjColDates.Add(loPayment.ProjectionDateSortDate)
      Else
        ' A single space keeps ProjColumnDates index-aligned with FilePaths when a file holds no
        ' payments.
        moActualProjColDates.Add(" ")
      End If
    Next
  End Sub

	Public ReadOnly Property Count As Integer
		Get
			Return moFilePaths.Count
		End Get
	End Property

	Public WriteOnly Property DataFolder As String
    Set(value As String)
      mtDataFolder = value
      LoadFiles()
    End Set
	End Property

	Public ReadOnly Property FilePaths As List(Of String)
		Get
			Return moFilePaths
		End Get
	End Property


	Public ReadOnly Property FileDates As List(Of Date)
		Get
			Dim loDates As New List(Of Date)
			Dim loDate As New C_DateMethods
			For Each lt As String In FileSortDates
				loDates.Add(loDate.BuildDate(lt))
			Next
			Return loDates
		End Get
	End Property

	Public ReadOnly Property FileSortDates As List(Of String)
		Get
			Dim loSortDates As New List(Of String)
			For Each lt As String In moFilePaths
				' Takes the 8 characters after the last underscore in the full path; for example,
				' a path ending in _12345678.xml gives 12345678. Fewer than 8 characters at that
				' point make Substring throw.
				loSortDates.Add(lt.Substring(lt.LastIndexOf("_") + 1, 8))
			Next
			' After sorting, these entries, and the FileDates built from them, no longer line up
			' by index with FilePaths.
			loSortDates.Sort()
			Return loSortDates
		End Get
	End Property

	Public ReadOnly Property ProjColumnDates As List(Of String)
		Get
      Return moActualProjColDates
		End Get
	End Property
End Class
