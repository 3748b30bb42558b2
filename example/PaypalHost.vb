' Does the host editor's part, and no more, so that a person can run the plug-in's jobs:
'   PaypalHost.exe <page file> [language] [mobile]
Module PaypalHost
    Private WithEvents Kernel As LMHypKernelWrp10.CLMKernel
    Private Paypal As New OBJPaypal
    Private Preview As New Panel
    Private PageFile As String

    Sub Main(ByVal args() As String)
        ' The page file is required: with no arguments, args(0) throws before any window opens.
        PageFile = args(0)
        ' Mobile is on when any argument is exactly "mobile", in either position.
        Kernel = New LMHypKernelWrp10.CLMKernel With {.isjQueryMobileVersion = args.Contains("mobile")}
        ' The page is registered before Init so the button can find its language. The second
        ' argument is the language unless it is "mobile", so "p.txt mobile" gives EN and "p.txt fr
        ' mobile" gives fr.
        Kernel.Objects(Kernel.GetPageObjectName()) = New LMHypPageWRP10.CLMPage With {.WebResLang = If(args.Length > 1 AndAlso args(1) <> "mobile", args(1), "EN")}
        ' This name is later used as the element id in the exported HTML and CSS.
        Dim wrp As New LMHypKernelWrp10.CLMObject(Kernel) With {.objectname = "Paypal1", .dllname = "RalsaRia"}
        Paypal.Init(wrp)
        ' A missing file is not an error: the button keeps its defaults, and Save creates the
        ' file.
        If File.Exists(PageFile) Then
            Dim fio As New KernFileIO.KernFileIO(PageFile)
            Dim marker As String = Nothing
            ' An empty file makes LoadStringW throw EndOfStreamException here.
            fio.LoadStringW(marker)
            ' OrElse means Load runs only after the first line has matched the button's marker.
            If marker <> Paypal.SetPageMarkerTag() OrElse Not Paypal.Load(fio) Then Throw New InvalidDataException(PageFile + " holds no PayPal button.")
        End If
        ' Fills wrp.w and wrp.h by reference, so the preview below is sized from the button's
        ' default size.
        Paypal.GetDefaultWH(wrp.w, wrp.h)

        Dim tab As New TabPage("PayPal")
        Paypal.ShowTabElement(tab)
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        tabs.TabPages.Add(tab)
        Preview.Size = New Drawing.Size(wrp.w, wrp.h)
        ' The lambda reads wrp.w and wrp.h each time it paints, so a resize shows once
        ' Kernel_SizeChanged invalidates the preview.
        AddHandler Preview.Paint, Sub(sender, e) Paypal.Draw(e.Graphics, 0, 0, wrp.w, wrp.h)
        Dim save As New Button With {.Text = "Save"}, export As New Button With {.Text = "Export"}
        AddHandler save.Click, AddressOf SavePage
        AddHandler export.Click, AddressOf ExportPage
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 50}
        bar.Controls.AddRange({Preview, save, export})
        Dim form As New Form With {.Text = "PaypalHost - " + PageFile, .ClientSize = New Drawing.Size(380, 400)}
        ' The Fill control goes in before the Top bar, so the bar docks first and the tabs take
        ' the space that remains.
        form.Controls.AddRange({tabs, bar})
        Application.Run(form)
    End Sub

    ' How the host hears that the button's size changed.
    Private Sub Kernel_SizeChanged(ByVal name As String) Handles Kernel.SizeChanged
        ' The name is ignored, so any size change the kernel reports resizes the preview.
        Preview.Size = New Drawing.Size(Paypal.m_objectwrp.w, Paypal.m_objectwrp.h)
        Preview.Invalidate()
    End Sub

    Private Sub SavePage()
        ' In write mode nothing is read, and Close replaces the whole file with the lines written.
        Dim fio As New KernFileIO.KernFileIO(PageFile, True)
        ' Written in the same order Main reads: the marker, then the record Load expects, then the
        ' closing "}".
        fio.WriteString(Paypal.SetPageMarkerTag())
        Paypal.Save(fio)
        fio.WriteString("}")
        fio.Close()
    End Sub

    Private Sub ExportPage()
        Dim o = Paypal.m_objectwrp
        Dim fio As New KernFileIO.KernFileIO(PageFile + ".html", True)
        fio.WriteString("<!DOCTYPE html><html><head><meta charset='utf-8'><style>")
        ' The base class writes "#id {declarations}". Per the tests, a full-width mobile button
        ' swaps its width for 100%.
        Paypal.ExportCSSObject(fio, String.Format("position:absolute;left:10px;top:10px;width:{0}px;height:{1}px;", o.w, o.h), "", o.objectname, 1, True, 10, 10, o.w, o.h)
        fio.WriteString("</style></head><body>")
        Paypal.ExportHTMLLayoutObjectPre(fio, "", "", "", o.objectname, 0)
        fio.WriteString("<script>")
        ' Outside the mobile layout this writes one line, LMObjects[objindex++] =
        ' LMDiv('Paypal1');. In the mobile layout it writes nothing.
        Paypal.ExportToDHTML(fio, o.objectname, "'" + o.objectname + "'")
        fio.WriteString("</script></body></html>")
        fio.Close()
    End Sub
End Module
