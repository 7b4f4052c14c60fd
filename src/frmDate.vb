''' <summary>
''' A calendar with OK and cancel; DatePicked holds the day picked, as yyyy/MM/dd.
''' </summary>
Public Class frmDate
    Inherits frmMsg

    Friend calDate As New MonthCalendar With {.MaxSelectionCount = 1, .Location = New Point(100, 8)}
    Public DatePicked As String = ""

    Public Sub New()
        Me.ClientSize = New Size(420, 280)
        cmdCancel.Visible = True
        SetBody(calDate)
    End Sub

    ''' <summary>
    ''' Shows the calendar on psDate (today where ""), under the title psTitle; True when OK is pressed.
    ''' </summary>
    Public Function PickDate(ByVal psDate As String, ByVal psTitle As String) As Boolean
        calDate.SetDate(If(psDate = "", Today, CDate(psDate)))
        If Not ShowMsg("", psTitle, False) Then Return False
        DatePicked = Format(calDate.SelectionStart, "yyyy/MM/dd")
        Return True
    End Function
End Class
