'<!-- Name         :	PanelParentControlTests -->
'<!-- Compile Info :	Request ----> PanelParentControl -->
'<!-- Description  :	PanelParentControl's jobs, used as a host uses it -->

Public Class PanelParentControlTests

#Region " Helpers " '----------------------------------------------------------

    ' A host form holding a PanelParentControl with the given sections.
    Private Function Host( _
ByVal Bar As Image, _
ByVal ParamArray Titles() As String) As PanelParentControl
        ' The form's 200x400 client area gives the control a known host size for the layout
        ' checks.
        Dim frm As New Form()
        frm.ClientSize = New Size(200, 400)
        Dim ppc As New PanelParentControl(Bar)
        ' The control joins the form before any section is added, so each new section already has
        ' a host to lay out against. Only the first section added starts open.
        frm.Controls.Add(ppc)
        For Each t As String In Titles
            ppc.Add(t)
        Next
        Return ppc
    End Function

    Private Sub AssertColumn( _
ByVal ppc As PanelParentControl, _
ByVal OpenIndex As Integer)
        ' Walks the sections in order and checks that each one starts where the previous one
        ' ended.
        Dim top As Integer = 0
        For i As Integer = 0 To ppc.Count - 1
            Assert.Equal(top, ppc(i).Top)
            Assert.Equal(i <> OpenIndex, ppc(i).Collapsed)
            ' Only collapsed sections have a fixed height, 23, the bar height; the open section's
            ' height is left to the total check below.
            If i <> OpenIndex Then Assert.Equal(23, ppc(i).Height)
            top += ppc(i).Height
        Next
        ' The heights must add up to exactly the client height. For example, a 400-high panel with
        ' three sections needs 400 - 2*23 = 354 for the open one.
        Assert.Equal(ppc.ClientSize.Height, top)
    End Sub
#End Region

#Region " Tests " '------------------------------------------------------------

    <Fact>
    Public Sub Add_MakesTitledSectionsFoundByIndexAndTitle()
        Dim bar As New Bitmap(10, 23)
        Dim ppc As PanelParentControl = Host(bar, "Mail", "Calendar")
        Assert.Equal(2, ppc.Count)
        Assert.Equal("Calendar", ppc(1).Title)
        Assert.Same(ppc(1), ppc("Calendar"))
        Assert.Same(bar, ppc("Mail").BarImage)
    End Sub

    <Fact>
    Public Sub Items_OutOfRangeOrUnknown_Throw()
        Dim ppc As PanelParentControl = Host(Nothing, "Mail")
        ' An index past the end and an unknown title both raise IndexOutOfRangeException.
        Assert.Throws(Of IndexOutOfRangeException)(Function() ppc(1))
        Assert.Throws(Of IndexOutOfRangeException)(Function() ppc("Contacts"))
    End Sub

    <Fact>
    Public Sub Clear_RemovesAllSections()
        Dim ppc As PanelParentControl = Host(Nothing, "Mail", "Calendar")
        ppc.Clear()
        Assert.Equal(0, ppc.Count)
    End Sub

    <Fact>
    Public Sub New_WithIconSize_SetsSettings()
        Dim ppc As New PanelParentControl(Nothing, Define.IconSizeType.Large)
        ' The icon size is written to shared state, so the value stays set for any later test.
        Assert.Equal(Define.IconSizeType.Large, Settings.IconSizeType)
    End Sub

    <Fact>
    Public Sub Add_FirstSectionOpen_ColumnFillsPanel()
        AssertColumn(Host(Nothing, "Mail", "Calendar", "Contacts"), 0)
    End Sub

    <Fact>
    Public Sub Collapsed_False_OpensSectionAndCollapsesOthers()
        Dim ppc As PanelParentControl = Host(Nothing, "Mail", "Calendar", "Contacts")
        ppc("Calendar").Collapsed = False
        AssertColumn(ppc, 1)
    End Sub

    <Fact>
    Public Sub HostResize_OpenSectionTakesNewHeight()
        Dim ppc As PanelParentControl = Host(Nothing, "Mail", "Calendar", "Contacts")
        ppc.Parent.ClientSize = New Size(200, 500)
        ' The two collapsed bars keep 23 each, so 500 - 46 = 454 is left for the open section.
        Assert.Equal(500 - 2 * 23, ppc(0).Height)
        AssertColumn(ppc, 0)
    End Sub

    <Fact>
    Public Sub Click_OnBarTogglesSection_BelowBarDoesNot()
        Dim ppc As PanelParentControl = Host(Nothing, "Mail", "Calendar", "Contacts")
        ' OnMouseClick is protected, so it is called through reflection. Virtual dispatch still
        ' reaches the section's override.
        Dim click As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseClick", _
            Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Y = 30 is below the 23-pixel bar, so the layout must stay unchanged.
        click.Invoke(ppc(0), {New MouseEventArgs(MouseButtons.Left, 1, 5, 30, 0)})
        AssertColumn(ppc, 0)
        ' Y = 5 is on the bar, so the click opens Calendar and collapses Mail.
        click.Invoke(ppc(1), {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        AssertColumn(ppc, 1)
    End Sub
#End Region

End Class
