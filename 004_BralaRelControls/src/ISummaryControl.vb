Imports BralaRel.WelvoLia.FaceBook


''' <summary>
''' Shared contract so screens can treat notification, message and link summary controls alike.
''' </summary>
Public Interface ISummaryControl

    Property StringGuid() As String

    Property ControlID() As Guid

    ''' <summary>
    ''' This contract depends on the Facebook layer's NotificationTypes.
    ''' </summary>
    Property ControlType() As NotificationTypes

    Property MessageTime() As String

    Property LinkMessage() As String

    Property LinkLocation() As String

    ''' <summary>
    ''' Please place the whole message including location + LinkMessage if any
    ''' </summary>
    Property Message() As String

    Property ControlPicture() As Image

    Property ControlLocation() As Point
End Interface
