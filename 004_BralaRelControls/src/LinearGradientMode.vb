''' <summary>
''' Names four gradient directions plus None, numbered zero to four in order.
''' </summary>
Public Enum LinearGradientMode
    Horizontal
    Vertical
    ForwardDiagonal
    BackwardDiagonal
    None
End Enum
