''' <summary>
''' Fill styles of a drawn shape, in the order of frmGraphicsProperties' fill-style list.
''' </summary>
Public Enum FillType
    NONE = 0
    SOLIDCOLOR = 1
    IMAGE = 2
End Enum
