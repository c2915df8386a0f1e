' Shows the passed user by handing it to fbProfile and labelling the view.
Imports Facebook.Entity
Public Class ctlMainProfile


#Region "Constructors"
    Public Sub New(ByVal iUser As User)
        InitializeComponent()
        fbProfile.User = iUser
        lblLastChecked.Text = "Viewing User Profile"
    End Sub

   
#End Region

End Class
