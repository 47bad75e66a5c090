'<!-- Name         :	PanelControl -->
'<!-- Compile Info :	Request ----> PanelParentControl -->
'<!-- Description  :	PanelControl Module Or Class -->

Public Class PanelControl
    Inherits System.Windows.Forms.Panel

    ' Height of the title bar, the height of a collapsed section.
    Friend Const BarHeight As Integer = 23

    Private _ParentControl As PanelParentControl
    Private _Title As String
    Private _BarImage As Image = Nothing
    Private _Collapsed As Boolean

#Region " Constructors " '-----------------------------------------------------

    Public Sub New( _
ByVal ParentControl As PanelParentControl, _
ByVal Title As String)
        MyBase.New()
        _ParentControl = ParentControl
        _Title = Title
        ' Only the first section added starts open.
        _Collapsed = ParentControl.Count > 0
        ' The host's docked controls go below the title bar.
        Me.Padding = New Padding(0, BarHeight, 0, 0)
        Me.ResizeRedraw = True
    End Sub
#End Region

#Region " Properties " '-------------------------------------------------------

    Public ReadOnly Property Title() As String
        Get
            Return _Title
        End Get
    End Property

    Public Property BarImage() As Image
        Get
            Return _BarImage
        End Get
        Set(ByVal value As Image)
            _BarImage = value
            Me.Invalidate()
        End Set
    End Property

    Public Property Collapsed() As Boolean
        Get
            Return _Collapsed
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                ' One section is open at a time.
                For i As Integer = 0 To _ParentControl.Count - 1
                    _ParentControl(i)._Collapsed = True
                Next
            End If
            _Collapsed = value
            LayoutSections()
        End Set
    End Property
#End Region

#Region " Subs " '-------------------------------------------------------------

    ' Stacks the parent's sections top to bottom: a collapsed one as high as its bar, the open one
    ' the parent's SpaceLength.
    Private Sub LayoutSections()
        If IsNothing(Me.Parent) Then Exit Sub
        Dim top As Integer = 0
        Dim space As Integer = _ParentControl.SpaceLength
        For i As Integer = 0 To _ParentControl.Count - 1
            Dim ctl As PanelControl = _ParentControl(i)
            Dim height As Integer = space
            If ctl.Collapsed Then height = BarHeight
            ctl.SetBounds(0, top, Me.Parent.ClientSize.Width, height)
            top += ctl.Height
        Next
    End Sub

    Protected Overrides Sub OnParentChanged( _
ByVal e As System.EventArgs)
        MyBase.OnParentChanged(e)
        LayoutSections()
    End Sub

    Protected Overrides Sub OnMouseClick( _
ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        If e.Y < BarHeight Then
            Me.Collapsed = Not Me.Collapsed
        End If
    End Sub

    Protected Overrides Sub OnPaint( _
ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim bar As New Rectangle(0, 0, Me.Width, BarHeight)
        If IsNothing(_BarImage) Then
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, bar)
        Else
            e.Graphics.DrawImage(_BarImage, bar)
        End If
        TextRenderer.DrawText(e.Graphics, _Title, Me.Font, bar, Me.ForeColor, _
            TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
    End Sub
#End Region

End Class
