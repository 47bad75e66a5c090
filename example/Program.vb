'<!-- Name         :	Program -->
'<!-- Compile Info :	Request ----> PanelParentControl -->
'<!-- Description  :	The library's example: a host form with a PanelParentControl -->

Module Program

#Region " Subs " '-------------------------------------------------------------

    Sub Main()
        Dim frm As New Form()
        frm.Text = "Custom example"
        frm.ClientSize = New Size(240, 400)

        ' The bar image is drawn here, so no image file is needed.
        Dim bar As New Bitmap(240, 23)
        Using g As Graphics = Graphics.FromImage(bar), _
            br As New LinearGradientBrush(New Rectangle(0, 0, 240, 23), Color.LightSteelBlue, Color.SteelBlue, 90.0F)
            g.FillRectangle(br, 0, 0, 240, 23)
        End Using

        Dim ppc As New PanelParentControl(bar, Define.IconSizeType.Large)
        ppc.Add("Mail")
        ppc.Add("Calendar")
        ppc.Add("Contacts")

        Dim lst As New ListBox()
        lst.Dock = DockStyle.Fill
        lst.Items.AddRange(New Object() {"Inbox", "Sent", "Drafts", "Archive"})
        ppc("Mail").Controls.Add(lst)

        frm.Controls.Add(ppc)
        Application.Run(frm)
    End Sub
#End Region

End Module
