<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Does the host's part for the tests: a kernel, a page in the given language, and one button.
Module Host
    ''' <summary>
    ''' Each call builds a new kernel, so undo counts and SizeChanged handlers never carry over
    ''' between buttons.
    ''' </summary>
    Function NewButton(Optional ByVal lang As String = "EN", Optional ByVal mobile As Boolean = False, Optional ByVal fullWidth As Integer = 0) As OBJPaypal
        Dim kernel As New LMHypKernelWrp10.CLMKernel With {.isjQueryMobileVersion = mobile}
        ' Passing Nothing registers no page, so the button falls back to the kernel's
        ' ApplicationLanguage.
        If lang IsNot Nothing Then kernel.Objects(kernel.GetPageObjectName()) = New LMHypPageWRP10.CLMPage With {.WebResLang = lang}
        Dim button As New OBJPaypal
        button.Init(New LMHypKernelWrp10.CLMObject(kernel) With {.objectname = "Paypal1", .dllname = "RalsaRia", .IsFullWidth = fullWidth})
        Return button
    End Function

    Function Kernel(ByVal button As OBJPaypal) As LMHypKernelWrp10.CLMKernel
        Dim k As LMHypKernelWrp10.CLMKernel = Nothing
        ' The test reaches the kernel only through the button's wrapper, the same way the button
        ' itself does.
        button.m_objectwrp.GetKernel(k)
        Return k
    End Function

    ' Every string written to the file, from its start.
    Function Written(ByVal fio As KernFileIO.KernFileIO) As String()
        Dim all As New List(Of String), s As String = Nothing
        ' Rewinds first, so earlier reads don't matter. The read position is left at the end.
        fio.SeekFromSet(0)
        Try
            Do
                fio.LoadStringW(s)
                all.Add(s)
            Loop
        Catch ex As IO.EndOfStreamException
        End Try
        Return all.ToArray()
    End Function

    Function FileOf(ByVal ParamArray lines() As String) As KernFileIO.KernFileIO
        Dim fio As New KernFileIO.KernFileIO()
        For Each l As String In lines
            fio.WriteString(l)
        Next
        ' Rewound so that Load reads from the first line and not from past the last one written.
        fio.SeekFromSet(0)
        Return fio
    End Function
End Module
