' Shows the transaction register in a ListView and offers read-only views over it. Each member
' loads the register file afresh through C_Transaction_Register_Entries, so it reflects whatever
' was last saved, and DisplayRegister keeps the entries it showed in a field.
Option Strict On
Option Explicit On

Public Class C_TransactionRegister

  Private moRegisterEntries As New List(Of C_Transaction_Register_Entry)

#Region "Public Subroutines"

  '**********************************************************************************************
  '* Subroutine: DisplayRegister
  '**********************************************************************************************
  Public Sub DisplayRegister(ByRef LView As ListView, SinceDate As C_Date, IncludeAll As Boolean)
    ' Rows are built between BeginUpdate and EndUpdate so the control redraws once, and earlier
    ' rows are cleared on every call.
    LView.BeginUpdate()
    LView.Items.Clear()

    Dim loRegisterEntries As New C_Transaction_Register_Entries(M_Members.gtApp_Transaction_Register_Path)
    Dim loLVI As ListViewItem

    Select Case IncludeAll
      Case True
        moRegisterEntries = loRegisterEntries.Items
      Case Else
        moRegisterEntries = loRegisterEntries.ItemsSinceDate(SinceDate)
    End Select

    Dim loStringMethods As New C_StringMethods

    ' Each row has eight columns: a blank first cell, date, check number, description, memo, and
    ' an X when cleared. The amount goes in the seventh column for a Withdraw or the eighth for
    ' any other type. Tag holds the entry key so a selected row can be traced back to its entry.
    For Each loEntry As C_Transaction_Register_Entry In moRegisterEntries
      loLVI = New ListViewItem
      With loLVI
        .SubItems(0).Text = " "
        .SubItems.Add(loEntry.EntryDate.ToShortDateString)
        .SubItems.Add(loEntry.CheckNumber)
        .SubItems.Add(loEntry.Description)
        .SubItems.Add(loEntry.Memo)
        Select Case loEntry.HasDateCleared
          Case True
            .SubItems.Add("X")
          Case Else
            .SubItems.Add(" ")
        End Select
        Select Case loEntry.TransType
          Case M_Enums.LedgerTransType.Withdraw
            .SubItems.Add(loStringMethods.MoneyFormat(loEntry.Amount, False, 2, False))
            .SubItems.Add(" ")
          Case Else
            .SubItems.Add(" ")
            .SubItems.Add(loStringMethods.MoneyFormat(loEntry.Amount, False, 2, False))
        End Select
        .Tag = loEntry.Key
        LView.Items.Add(loLVI)
      End With
    Next
    Dim loListviewMethods As New C_ListviewMethods
    ' After the rows are striped, the final row is scrolled into view.
    loListviewMethods.SetListviewAltLines(LView, False, 2)
    If LView.Items.Count > 0 Then
      LView.Items(LView.Items.Count - 1).EnsureVisible()
    End If
    LView.EndUpdate()
  End Sub

#End Region

#Region "Public Properties"

  '**********************************************************************************************
  '* Property: Deposits
  '**********************************************************************************************
  Public ReadOnly Property Deposits As List(Of C_Transaction_Register_Entry)
    Get
      Dim loRegisterEntries As New C_Transaction_Register_Entries(M_Members.gtApp_Transaction_Register_Path)
      Dim loDeposits As New List(Of C_Transaction_Register_Entry)
      For Each lsh In loRegisterEntries.Items
        ' Only descriptions starting with the prefix AddDeposit writes are selected, so its Move
        ' to transfer entries are left out.
        If lsh.Description.StartsWith("Deposit: ") Then
          loDeposits.Add(lsh)
        End If
      Next
      Return loDeposits
    End Get
  End Property

  '**********************************************************************************************
  '* Property: HasMap
  '**********************************************************************************************
  Public ReadOnly Property HasMap() As String
    Get
      Dim loDataSets As New C_DataSets(M_Members.gtApp_Data_Set_Path)
      ' The default property turns the current data set key into an index, and that index picks
      ' the data set whose HasMap flag is reported as display text.
      If loDataSets.Item(loDataSets(M_Members.GlobalINIValues.CurrentDataSetKey)).HasMap = True Then
        Return "Has a transaction file map"
      Else
        Return "Does not have a transaction file map"
      End If
    End Get
  End Property
#End Region
End Class
