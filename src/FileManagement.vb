Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Reflection
Imports System.Resources

Friend Module FileManagement

    ''' <summary>
    ''' Ask the user if he/she wants to save changes made to the model.
    ''' </summary>
    ''' <param name="callingForm">Calling form</param>
    ''' <param name="dataChanged">Has the model data changed?</param>
    ''' <param name="altText">String message specific to the calling form.</param>
    ''' <returns>0=Yes, Save Changes;1=No, Do Not Save Changes;2=Cancel, Do Not Close Form</returns>
    ''' <remarks></remarks>
    Public Function KeepChangedData(ByVal callingForm As Form, ByVal dataChanged As Boolean, Optional ByVal altText As String = Nothing) As Integer
        If frmMain.isCrashing Then
            Return Nothing
        Else
            Dim strQuestion As String
            If altText = Nothing Then
                strQuestion = "Save model changes?"
            Else
                strQuestion = altText
                If strQuestion.Substring(strQuestion.Length - 1) <> "?" Then
                    strQuestion += "?"
                End If
            End If
            Dim returnResult As Integer = 1
            If dataChanged = True Then
                With callingForm
                    If .WindowState = FormWindowState.Minimized Then .WindowState = FormWindowState.Normal
                    .Focus()
                End With

                Select Case MessageBox.Show(strQuestion, "Model Changed", MessageBoxButtons.YesNoCancel)
                    Case Windows.Forms.DialogResult.Yes
                        returnResult = 0
                    Case Windows.Forms.DialogResult.Cancel
                        Return 2
                    Case Else
                        'Do Nothing
                End Select
            End If
            Return returnResult
        End If
    End Function

    Public Function Serialize(ByVal strPath As String, ByVal myModelData As ModelData) As Object
        'Creates a stream that will be written to a file.
        Dim fStream As New FileStream(strPath, FileMode.Create)
        'Creates a BinaryFormatter.
        Dim myFormatter As New BinaryFormatter()
        Try
            myFormatter.Serialize(fStream, myModelData)
            fStream.Close()
            Return True
        Catch ex As SerializationException
            fStream.Close()
            MessageBox.Show(ex.StackTrace, ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Public Function Deserialize(ByVal strPath As String) As ModelData
        'Creates a stream that reads the file.
        Dim fStream As New FileStream(strPath, FileMode.Open)
        Dim myModelData As New ModelData
        Try
            Dim myFormat As New BinaryFormatter
            myFormat.Binder = New ModelBinder()
            myModelData = CType(myFormat.Deserialize(fStream), ModelData)
            fStream.Close()
            Return myModelData
        Catch ex As Runtime.Serialization.SerializationException
            fStream.Close()
            MessageBox.Show(ex.StackTrace, ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

End Module
