' Mouse interaction states, each stored as a single byte.
#Region "Mouse Status Codes"
Enum MouseState As Byte
    None = 0
    Over = 1
    Down = 2
    Block = 3
End Enum
#End Region
