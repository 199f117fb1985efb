''' <summary>
''' Switches the main form's drawing tools to suit the model type chosen by radio button and stores
''' that type on the active display. The pictogram choice shows only the image tool. The
''' driver-stressor, state-transition and generic box-arrow choices hide it and show the hub,
''' connect and anchor tools. Each handler runs on any change of its button's checked state, in
''' either direction.
''' </summary>
Public Class dialogModelType
    Private Sub pictogram_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictogram.CheckedChanged
        'needs to change my options to image only - hide connect, anchor
        frmMain.addImageTool.Visible = True
        frmMain.addHubTool.Visible = False
        frmMain.addConnectTool.Visible = False
        frmMain.addAnchorTool.Visible = False
        frmMain.activeDisplay.myModelType = PICTOGRAM_TYPE
    End Sub
    Private Sub driverStressor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles driverStressor.CheckedChanged
        'needs to change my options to hubs and whatnot
        frmMain.addImageTool.Visible = False
        frmMain.addHubTool.Visible = True
        frmMain.addConnectTool.Visible = True
        frmMain.addAnchorTool.Visible = True
        frmMain.activeDisplay.myModelType = 1
    End Sub
    Private Sub stateTransition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stateTransition.CheckedChanged
        frmMain.addImageTool.Visible = False
        frmMain.addHubTool.Visible = True
        frmMain.addConnectTool.Visible = True
        frmMain.addAnchorTool.Visible = True
        frmMain.activeDisplay.myModelType = 2
    End Sub
    Private Sub genericBoxArrow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles genericBoxArrow.CheckedChanged
        frmMain.addImageTool.Visible = False
        frmMain.addHubTool.Visible = True
        frmMain.addConnectTool.Visible = True
        frmMain.addAnchorTool.Visible = True
        ' Uses the custom box-arrow index, the one model type for which the hub type dialog offers
        ' "<New Type>".
        frmMain.activeDisplay.myModelType = frmMain.custBoxArrowIndex
    End Sub
    ''' <summary>
    ''' Tool visibility and model type are already set by the radio handlers, so OK only closes.
    ''' </summary>
    Private Sub OK_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
