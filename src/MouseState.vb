''' <summary>
''' Names four mouse interaction states, none, over, down and block, stored as bytes.
''' </summary>
Enum MouseState As Byte
    None = 0
    Over = 1
    Down = 2
    Block = 3
End Enum
