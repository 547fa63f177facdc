Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.DateAndTime

Partial Public Class F_MDIMain

#Region "Declarations"

  Private Enum CalculatorButton As Integer
    Income = 0
    Savings = 1
    Debt = 2
    Links = 3
  End Enum

  Private Enum CompileMode As Integer
    Development = 0
    Alpha = 1
    Live = 2
  End Enum

  Private Enum IncomeChart As Integer
    AllIncomes = 0
    OneIncome = 1
    vsOutgo = 2
    vsExpenses = 3
  End Enum

  Public Delegate Sub ShutdownEventHandler(sender As Object, e As EventArgs)

  Private Enum Subtotal As Integer
    Bills = 0
    CreditCards = 1
    SpecialFocus = 2
    Savings = 3
    CheckAll = 4
    UncheckAll = 5
    Income = 6
  End Enum

#End Region

#Region "Private Functions, Subs, Properites"

  Private Function ObjectInAPaymentsFile(ObjectKey As String) As Boolean

    'Added 11/14/16 for Expense/Debt/Income/Savings/Label deletion purposes

    'Locates an object in each Payments.yni file.  This routine, when called with an
    '  Expense ID, Debt ID, Income ID, Savings ID, or Label ID, will tell the caller
    '  whether there exists a reference to the given object in any of the Payments.yni
    '  files under the user's current profile.
    'The "object key" is the thing passed by ID to the Class that represents the object.

    Dim lbFound As Boolean = False
    'moPaymentFilePaths is the list of the Paths to each Payments.yni file
    '  for the current profile
    For Each sPaymentsFilePath As String In moPaymentFilePaths
      ' A new C_Payments is built for every path checked until the first match.
      If New C_Payments(sPaymentsFilePath).ItemsByObjectKey(ObjectKey).Count > 0 Then
        'This object is referred to in this file.
        'We only need find the first occurance. Exit the loop
        lbFound = True
        Exit For
      End If
    Next

    ' Stays False when no file holds the key, including when moPaymentFilePaths is empty, so an
    ' empty list reports the object as unreferenced.
    ObjectInAPaymentsFile = lbFound

  End Function

  Private Sub SetColumnEntries(Entry As String)

    'Places the Entry string into each week's entry

    For lWeek As Integer = 0 To mtEntries.GetUpperBound(0)
      ' Every slot gets the same string; a zero-length array has an upper bound of -1, so
      ' nothing is written.
      mtEntries(lWeek) = Entry
    Next  'lWeek

  End Sub

#End Region

#Region "Selected Item Process Code"

  Private Sub newCode()

  End Sub

#End Region

  Private Sub btnCalculators_LinkGo_Click(sender As Object, e As MouseEventArgs)

  End Sub

End Class
