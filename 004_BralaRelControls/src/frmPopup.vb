''' <summary>
''' Closes this window when the picClose control is clicked.
''' </summary>
Public Class frmPopup

    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        Me.Close()
    End Sub

End Class
