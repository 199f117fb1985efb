''' <summary>
''' Codes shared by the displays: the item types of visualDisplay.selectedType and
''' drawingOrderType, and the pictogram model type of visualDisplay.myModelType.
''' </summary>
Public Module CEMTracelnk
    Public Const GRAPHIC_TYPE As Integer = 0
    Public Const TEXT_TYPE As Integer = 1
    Public Const HUB_TYPE As Integer = 2
    Public Const CONNECTION_TYPE As Integer = 3
    Public Const ANCHOR_TYPE As Integer = 4
    Public Const PICTOGRAM_TYPE As Integer = 0
End Module
