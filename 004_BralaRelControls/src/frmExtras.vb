''' <summary>
''' Separate window beside the home screen that shows one photos, events or profile view at a time.
''' </summary>
Public Class frmExtras
    Inherits DraggableForm

    ''' <summary>
    ''' Raised once the window has closed, so the owner knows to build a new one next time.
    ''' </summary>
    Public Event ExtrasClosing()

    Public Sub New(ByVal ExtraControl As Control)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Panel1.Controls.Add(ExtraControl)
    End Sub

    ''' <summary>
    ''' The text on the status line at the bottom of the window.
    ''' </summary>
    Public Property StatusMessage() As String
        Get
            Return lblStatus.Text
        End Get
        Set(ByVal value As String)
            lblStatus.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the view shown with ExtraControl.
    ''' </summary>
    Public Sub LoadNewControl(ByVal ExtraControl As Control)
        Panel1.Controls.Clear()
        Panel1.Controls.Add(ExtraControl)
    End Sub

    ''' <summary>
    ''' A photos view still being filled is told the window is gone, so its workers stop adding
    ''' photos.
    ''' </summary>
    Private Sub frmExtras_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        For Each ExtraControl As Control In Panel1.Controls
            If TypeOf ExtraControl Is ctlMainPhotos Then
                DirectCast(ExtraControl, ctlMainPhotos).FormClosed = True
            End If
        Next
        RaiseEvent ExtrasClosing()
    End Sub

    '' Handles the 'X' control box at the top- right of the form 
    Private Sub picClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        picClose.Image = My.Resources.Extra_s
    End Sub

    Private Sub picClose_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseUp
        picClose.Image = My.Resources.Extra_m
    End Sub

    Private Sub picClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.MouseEnter
        picClose.Image = My.Resources.Extra_m
    End Sub

    Private Sub picClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.MouseLeave
        picClose.Image = Nothing
    End Sub

    Private Sub picClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClose.Click
        Me.Close()
    End Sub
End Class
