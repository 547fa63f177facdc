Option Strict On
Option Explicit On
Option Infer Off

Imports System.Windows.Forms
Imports System.IO
Imports System.Net
Public Class C_Holiday_Download_List

#Region "Declarations"
    Private mbAnError As Boolean = False
    Private moHolidayList As New TextBox
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Downloads the holiday file list during construction; on success HolidayList holds the text,
    ''' on failure it is empty and AnError is True.
    ''' </summary>
    Public Sub New()
        Dim Form_Methods As New C_FormMethods
        Form_Methods.TurnOnHourglass()

        ' 10.8.5.0 fix TLS errors
        Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

        ' The file name is appended directly to the base URL setting, with no separator added.
        Dim HolidayListURL As String = My.Settings.HolidayListBaseURL & "holiday_file_list.txt"

        Try
            Dim request As WebRequest
            Dim response As WebResponse
            Dim reader As StreamReader

            request = WebRequest.Create(HolidayListURL)
            response = request.GetResponse()
            ' Using disposes the response and reader even if reading throws.
            Using response
                reader = New StreamReader(response.GetResponseStream())
                Using reader
                    moHolidayList.Text = reader.ReadToEnd()
                End Using
            End Using


        Catch ex As Exception
            ' The cursor is restored before the error dialog so it does not show the hourglass;
            ' the arrow is set again after the Try either way.
            Form_Methods.TurnOnArrow()
            Dim Err As New C_DisplayError("Unable to connect to holiday download files" & ControlChars.NewLine & ControlChars.NewLine & ex.Message)
            moHolidayList.Text = String.Empty
            mbAnError = True
        End Try

        Form_Methods.TurnOnArrow()
    End Sub
#End Region

#Region "Public Properties"
    Public ReadOnly Property AnError() As Boolean
        Get
            Return mbAnError
        End Get
    End Property
    ''' <summary>
    ''' The text is kept in a TextBox, so callers can use its Lines to walk the list entry by entry.
    ''' </summary>
    Public ReadOnly Property HolidayList() As TextBox
        Get
            Return moHolidayList
        End Get
    End Property
#End Region

End Class
