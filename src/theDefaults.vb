' Serializable snapshot of default settings kept on frmMain: FillMe copies the five bacDef values
' and the wizard combo box's selected index from frmMain, and DumpMe writes them back. The bah,
' baf and bai fields are carried along but neither method touches them. Clone is a shallow copy,
' so bafDefFont is shared with the original.
Imports System.Math


<Serializable()> Public Class theDefaults

    Implements System.ICloneable
    Public bacDefColor As System.Drawing.Color
    Public bacDefWidth As Integer
    Public bacDefStyle As Integer
    Public bacDefThis As Integer
    Public bacDefThat As Integer

    Public bahDefBColor As Color
    Public bahDefEColor As Color
    Public bahDefWidth As Integer
    Public bahDefStyle As Integer

    Public bafDefColor As System.Drawing.Color
    Public bafDefFont As System.Drawing.Font
    Public bafDefAlign As System.Drawing.ContentAlignment

    Public baiDefShow As Boolean
    Public baiDefAlign As System.Drawing.ContentAlignment
    Public wizardLevel As Integer


    Public Sub New()

    End Sub

    Public Sub FillMe()

        Me.bacDefColor = frmMain.bacDefColor
        Me.bacDefWidth = frmMain.bacDefWidth
        Me.bacDefStyle = frmMain.bacDefStyle
        Me.bacDefThis = frmMain.bacDefThis
        Me.bacDefThat = frmMain.bacDefThat
        wizardLevel = frmMain.wizardComboBox.SelectedIndex


    End Sub


    Public Sub DumpMe()

        frmMain.bacDefColor = Me.bacDefColor
        frmMain.bacDefWidth = Me.bacDefWidth
        frmMain.bacDefStyle = Me.bacDefStyle
        frmMain.bacDefThis = Me.bacDefThis
        frmMain.bacDefThat = Me.bacDefThat
        ' Setting SelectedIndex can raise the combo box's change event; -1, saved when nothing was
        ' selected, clears the selection.
        frmMain.wizardComboBox.SelectedIndex = Me.wizardLevel


    End Sub



    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return MyClass.MemberwiseClone
    End Function
End Class
