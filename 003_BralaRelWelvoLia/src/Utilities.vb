''' <summary>
''' Turns a whole number of seconds into readable text such as "1 day, 1 hour, 1 minute, 1 second".
''' It splits the total into days, hours, minutes and seconds, then joins the non-zero units with
''' singular or plural words.
''' </summary>
Public Class Utilities
    Public Shared Function SecondsToText(ByVal Seconds As Integer) As String
        Dim Days As Integer = 0
        Dim Hours As Integer = 0
        Dim Minutes As Integer = 0
        Dim TempString As String = ""
        Dim Part As String
        Dim NeedsComma As Boolean
        ' Zero or negative input returns early, so every unit computed below is non-negative.
        If Seconds <= 0 Or Not IsNumeric(Seconds) Then
            Return "0 seconds"
        End If
        Seconds = Fix(Seconds)
        If Seconds >= 86400 Then
            ' Fix truncates the Double quotient; for 90061 this gives 1 day, leaving 3661 for
            ' hours.
            Days = Fix(Seconds / 86400)
        Else
            Days = 0
        End If
        If (Seconds - (Days * 86400)) >= 3600 Then
            Hours = Fix(((Seconds - (Days * 86400))) / 3600)
        Else
            Hours = 0
        End If
        If (Seconds - (Hours * 3600) - (Days * 86400)) >= 60 Then
            Minutes = Fix((Seconds - (Hours * 3600) - (Days * 86400)) / 60)
        Else
            Minutes = 0
        End If
        ' Seconds now holds only the remainder below 60; 90061 leaves 1.
        Seconds = Seconds - (Minutes * 60) - (Hours * 3600) - (Days * 86400)
        ' Units are added smallest first and each is put in front. A comma is added only when text
        ' already follows, so zero units vanish: 3600 gives just "1 hour".
        If Seconds > 0 Then
            TempString = CStr(Seconds) & " second" & AutoS(Seconds)
        End If
        If Minutes > 0 Then
            NeedsComma = TempString <> ""
            Part = CStr(Minutes) & " minute" & AutoS(Minutes)
            If NeedsComma Then
                Part = Part & ", "
            End If
            TempString = Part & TempString
        End If
        If Hours > 0 Then
            NeedsComma = TempString <> ""
            Part = CStr(Hours) & " hour" & AutoS(Hours)
            If NeedsComma Then
                Part = Part & ", "
            End If
            TempString = Part & TempString
        End If
        If Days > 0 Then
            NeedsComma = TempString <> ""
            Part = CStr(Days) & " day" & AutoS(Days)
            If NeedsComma Then
                Part = Part & ", "
            End If
            TempString = Part & TempString
        End If
        Return TempString
    End Function

    ''' <summary>
    ''' Returns an empty suffix only for exactly 1.
    ''' </summary>
    Private Shared Function AutoS(ByVal Number As Integer) As String
        If Number = 1 Then
            Return ""
        Else
            Return "s"
        End If
    End Function
End Class
