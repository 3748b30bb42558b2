' Stand-in for the host editor's LMHypKernelWrp10: its kernel and its wrapper of one page object.
Namespace LMHypKernelWrp10
    Public Class CLMKernel
        ' The host's mobile-layout flag.
        Public isjQueryMobileVersion As Boolean
        ' The editor's language, like "fr-FR".
        Public ApplicationLanguage As String = "en-US"
        ' The objects that the host registered, by name, such as the page.
        Public Objects As New Dictionary(Of String, Object)
        ' The undo steps recorded.
        Public UndoSteps As Integer
        ' How the host hears that an object's size changed.
        Public Event SizeChanged(ByVal name As String)

        Public Function GetPageObjectName() As String
            Return "Page"
        End Function

        Public Sub GetObjectFromName(ByVal name As String, ByRef obj As Object)
            Objects.TryGetValue(name, obj)
        End Sub

        Public Sub GetAppliactionLanguage(ByRef lang As String)
            lang = ApplicationLanguage
        End Sub

        Public Sub ReflectSizeChange(ByVal name As String)
            RaiseEvent SizeChanged(name)
        End Sub

        Public Sub PushUndoModifyObject(ByVal obj As CLMObject, ByVal flag As Boolean)
            UndoSteps += 1
        End Sub
    End Class

    Public Class CLMObject
        Private m_kernel As CLMKernel
        Public objectname As String = ""
        Public dllname As String = ""
        Public w, h As Integer
        ' 1 = full width.
        Public IsFullWidth As Integer
        Public IsCanBeParent As Boolean = True
        Public floating, margin_top, margin_bottom, margin_left, margin_right As Integer
        ' The events that the host gives this object.
        Public EventsName() As String = {}
        Public EventsDescription() As String = {}

        Public Sub New(ByVal kernel As CLMKernel)
            m_kernel = kernel
        End Sub

        Public Sub GetKernel(ByRef kernel As CLMKernel)
            kernel = m_kernel
        End Sub

        Public Sub GetEventsName(ByRef names() As String)
            names = EventsName
        End Sub

        Public Sub GetEventsDescription(ByRef descriptions() As String)
            descriptions = EventsDescription
        End Sub
    End Class
End Namespace
