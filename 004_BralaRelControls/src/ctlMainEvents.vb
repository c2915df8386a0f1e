' Shows a list of Facebook events and opens a modal popup filled with the selected event's
' details. The constructor hands the event collection to the list control.
Imports BralaRel.WelvoLia
Imports System.Collections.ObjectModel
Imports Facebook.Entity
Imports Facebook.Controls

Public Class ctlMainEvents

    Private _MyEvents As Collection(Of FacebookEvent)
    Private _UserID As String

    Public Sub New(ByVal MyEvents As Collection(Of FacebookEvent), _
                   ByVal FullName As String, _
                   ByVal UserID As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _MyEvents = MyEvents
        _UserID = UserID

        fbEventList.FacebookEvents = MyEvents

        lblLastChecked.Text = "Viewing Events"
    End Sub
    Private Sub fbEventList_EventSelected(ByVal sender As Object, ByVal e As Facebook.Controls.EventSelectedEventArgs) Handles fbEventList.EventSelected
        Dim iEvent As FacebookEvent = e.FacebookEvent

        ' The popup is created for each selection and filled field by field before showing.
        Dim frm As New frmPopup
        frm.picEvent.Image = iEvent.Picture
        frm.lblHost.Text = iEvent.Host
        frm.txtDescription.Text = iEvent.Description
        frm.lblEventName.Text = iEvent.Name
        frm.lblLocation.Text = iEvent.Location
        frm.lblTime.Text = CStr(iEvent.StartDate)
        frm.lblVenue.Text = iEvent.Venue.City
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.txtDescription.BackColor = System.Drawing.Color.White
        frm.lblVenue.Focus()
        frm.ShowInTaskbar = False
        ' ShowDialog blocks until the popup closes; a modal form is not disposed on close, so
        ' Dispose releases it here.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

End Class
