Option Explicit On
Option Strict On

Public Class frmIconDisplay
    Dim m_dataTable As DataTable

    'ecosystem related information
    Dim m_isEcosystem As Boolean
    Public Property isEcosystem() As Boolean
        Get
            Return m_isEcosystem
        End Get
        Set(ByVal value As Boolean)
            m_isEcosystem = value
        End Set
    End Property

    Dim m_parentID As Integer
    Public Property parentID() As Integer
        Get
            Return m_parentID
        End Get
        Set(ByVal value As Integer)
            m_parentID = value
        End Set
    End Property


    ''' <summary>
    ''' This form displayes all the icons that belong to the parent CAT item.
    ''' </summary>
    Public Sub New(ByRef passParentID As Integer, ByRef passEcosystem As Boolean)
        MyBase.New()

        ' Creates AllIconsTableAdapter, so it must run before the Fill below.
        Me.InitializeComponent()

        ' Set before addIcons because each icon copies this flag when it is created; changing
        ' isEcosystem later leaves existing icons unchanged.
        m_isEcosystem = passEcosystem
        Me.AllIconsTableAdapter.Fill(frmMain.NewIconDatabaseDataSet.AllIcons)
        Me.addIcons(passParentID)

    End Sub
    Private Sub frmIconDisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyData includes the modifiers, so only plain Ctrl+letter matches; Ctrl+Shift+S falls to
        ' Case Else.
        Select Case e.KeyData
            Case Keys.N Or Keys.Control
                frmMain.NewToolStripMenuItem.PerformClick()
            Case Keys.S Or Keys.Control
                frmMain.SaveToolStripMenuItem.PerformClick()
            Case Keys.O Or Keys.Control
                frmMain.OpenToolStripMenuItem.PerformClick()
            Case Keys.Z Or Keys.Control
                frmMain.UndoToolStripMenuItem.PerformClick()
            Case Keys.Y Or Keys.Control
                frmMain.RedoToolStripMenuItem.PerformClick()
            Case Else
        End Select
    End Sub

    Private Sub addIcons(ByRef iconParentID As Integer)
        'This function retrieves from the dataset the icons that matched the parent ID. It then creates those icons in the flowpanel.
        iconToolTip.ShowAlways = True
        Dim dt As DataTable = frmMain.NewIconDatabaseDataSet.Tables(0)
        Dim imageIndex, nameIndex, parentIndex As Integer
        Dim dr As DataRow

        'Null image in case there is no image that will be returned. This was in case there are icons in the database with no image.
        Dim newImage As Image
        imageIndex = dt.Columns.IndexOf("Image")
        nameIndex = dt.Columns.IndexOf("IconName")
        parentIndex = dt.Columns.IndexOf("ParentIconID")
        ' Every row is scanned, and matching icons are added in table order.
        For Each dr In dt.Rows
            If CInt(dr(parentIndex)) = iconParentID Then
                newImage = Nothing
                Byte2Image(newImage, TryCast(dr(imageIndex), Byte()))
                Dim dragSourceIcon As New ChildDragSource()
                dragSourceIcon.BackgroundImage = newImage

                'the name for the dragsourceicon is iconDragSource + the count of current icons on the form.
                'Important chronologically.
                dragSourceIcon.Name = "iconDragSource" + CStr(iconDisplayFlowPanel.Controls.Count)
                dragSourceIcon.isEcosystem = m_isEcosystem
                dragSourceIcon.Text = CStr(dr(nameIndex))
                iconToolTip.SetToolTip(dragSourceIcon, CStr(dr(nameIndex)))
                iconDisplayFlowPanel.Controls.Add(dragSourceIcon)
            End If
        Next

    End Sub
    Public Sub Byte2Image(ByRef NewImage As Image, ByVal ByteArr() As Byte)
        Try
            ' Needs at least two bytes; an empty array has upper bound -1. A DBNull column arrives
            ' here as Nothing, throws, and is caught, leaving NewImage as Nothing.
            If ByteArr.GetUpperBound(0) > 0 Then
                ' The stream is left open because Image.FromStream needs it for the life of the
                ' image.
                Dim MS As New System.IO.MemoryStream(ByteArr)
                NewImage = Image.FromStream(MS)
            Else
                NewImage = Nothing
            End If
        Catch ex As Exception
            NewImage = Nothing
        End Try
    End Sub

End Class
