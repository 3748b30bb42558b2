' Stand-in for the host editor's LMWebCreatorKernelRes10: the base of property-grid objects,
' its link and name-and-alt editors, and its drawing helpers.
Namespace LMWebCreatorKernelRes10
    Public Class CLink
    End Class

    Public Class UCManageNameAndAlt
        Inherits UserControl
    End Class

    Public Class ClassBasePropertiesObject
        Private m_object As LMHypKernelWrp10.CLMObject

        Public Sub SetObjectBase(ByVal obj As LMHypKernelWrp10.CLMObject)
            m_object = obj
        End Sub

        Public Property Link As New CLink
        Public Property Maximize As Boolean
        Public Property ToolTip As String = ""
        Public Property RollOver As String = ""
        Public Property Event_Action As String = ""

        Public ReadOnly Property Width() As Integer
            Get
                Return m_object.w
            End Get
        End Property

        Public ReadOnly Property Height() As Integer
            Get
                Return m_object.h
            End Get
        End Property
    End Class

    Public Class VBHelpers
        ' The largest box of w:h's proportions that fits in wi x hi, centred in it.
        Public Shared Sub GetBestFitRect(ByVal w As Integer, ByVal h As Integer, ByVal wi As Integer, ByVal hi As Integer, ByRef xi As Integer, ByRef yi As Integer, ByRef wo As Integer, ByRef ho As Integer)
            If w * hi > h * wi Then
                wo = wi
                ho = CInt(h * wi / w)
            Else
                ho = hi
                wo = CInt(w * hi / h)
            End If
            xi = (wi - wo) \ 2
            yi = (hi - ho) \ 2
        End Sub
    End Class
End Namespace
