' An embedded, borderless child form that fills its container and stacks PanelControl sections
' inside pnl_Main. Add creates each section by title and gives it the bar image passed to the
' constructor, if there was one. Sections can be looked up by position or by title. SpaceLength
' gives the height left once the other sections' bars are taken out. On resize, the first
' collapsed section re-applies its state.
Imports System.ComponentModel

'<!-- Name         :	PanelParentControl -->
'<!-- Compile Info :	Request ----> PanelControl -->
'<!--             :	Request ----> PanelAttributePanelControl -->
'<!--             :	Request ----> ThemeProvider -->
'<!-- Description  :	PanelParentControl Module Or Class -->

Public Class PanelParentControl
    Private _BarImage As Image = Nothing

#Region " Constructors " '-----------------------------------------------------

    ''' <summary>
    ''' Both public constructors chain here through MyClass.New, so this setup runs before the bar
    ''' image is stored. TopLevel False lets the form sit inside another control.
    ''' </summary>
    Private Sub New()
        MyBase.New()
        InitializeComponent()
        MyBase.TopLevel = False
        MyBase.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        MyBase.Visible = True
        pnl_Main.Dock = DockStyle.Fill
        Me.BackColor = Color.White
        Me.Dock = DockStyle.Fill
    End Sub

    Public Sub New( _
ByVal BarImage As Drawing.Image)
        MyClass.New()
        _BarImage = BarImage
    End Sub

    Public Sub New( _
ByVal BarImage As Drawing.Image, _
ByVal IconType As Define.IconSizeType)
        MyClass.New()
        _BarImage = BarImage
        Settings.IconSizeType = IconType
    End Sub
#End Region

#Region " Properties " '-------------------------------------------------------

    Default Public ReadOnly Property Items( _
ByVal Index As Integer) As PanelControl
        Get
            ' An index at or past Count throws IndexOutOfRangeException.
            If Index >= Count Then Throw New IndexOutOfRangeException()
            Return CType(pnl_Main.Controls.Item(Index), PanelControl)
        End Get
    End Property

    Default Public ReadOnly Property Items( _
ByVal Title As String) As PanelControl
        Get
            ' The first section whose title matches is returned, so a later section with the same
            ' title is never reached. If no title matches, the loop ends and the code throws.
            For Each ctl As PanelControl In pnl_Main.Controls
                If ctl.Title = Title Then
                    Return ctl
                End If
            Next
            Throw New IndexOutOfRangeException()
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return pnl_Main.Controls.Count
        End Get
    End Property

    Friend ReadOnly Property SpaceLength() As Integer
        Get
            If Me.Count = 0 Then
                Return pnl_Main.Height
            Else
                ' One bar height per other section is subtracted. For example, a height of 300
                ' with three sections leaves 300 minus two bar heights.
                Return pnl_Main.Height - (Me.Count - 1) * PanelControl.BarHeight
            End If
        End Get
    End Property

#End Region

#Region " Subs " '-------------------------------------------------------------

    Public Sub Add( _
ByVal Title As String)
        Dim ctl As New PanelControl(Me, Title)
        ' Without a bar image, the section keeps its own default.
        If Not IsNothing(_BarImage) Then
            ctl.BarImage = _BarImage
        End If
        pnl_Main.Controls.Add(ctl)
    End Sub

    Public Sub Clear()
        ' Each section is disposed, which also takes it out of pnl_Main, so its window handle is
        ' freed.
        For i As Integer = pnl_Main.Controls.Count - 1 To 0 Step -1
            pnl_Main.Controls.Item(i).Dispose()
        Next
        pnl_Main.Controls.Clear()
    End Sub

    Private Sub pnl_Main_Resize( _
ByVal sender As Object, _
ByVal e As System.EventArgs) _
Handles pnl_Main.Resize
        Dim ctl As PanelControl
        For Each ctl In pnl_Main.Controls
            If ctl.Collapsed Then
                ' Assigning True again runs the Collapsed setter against the new size. The loop
                ' exits after the first collapsed section, so later sections are not visited.
                ctl.Collapsed = True
                Exit Sub
            End If
        Next
    End Sub
#End Region

End Class
