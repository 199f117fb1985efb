''' <summary>
''' The kind of selected item that frmGraphicsProperties edits (visualDisplay.selectedType).
''' </summary>
Public Enum SelectedType
    SHAPE = 0
End Enum
