' Stand-in for the host editor's KernelManageObject: the MustInherit base of the page objects
' that plug-ins add. The host calls these members; each plug-in overrides them.
Namespace KernelManageObject
    Public MustInherit Class CLMManageObject
        ' The host's wrapper of the object (LMHypKernelWrp10.CLMObject), handed in by Init.
        Public m_privateobjectwrp As Object
        Public SupportsApparition As Boolean
        ' Each plug-in's cached tab, keyed by its dllname, shared by all objects.
        Public Shared m_tabelems As New Dictionary(Of String, Object)

        Public MustOverride Sub Init(ByVal objet As Object)
        Public MustOverride ReadOnly Property ObjectName() As String
        Public MustOverride Function Load(ByVal fio As KernFileIO.KernFileIO) As Boolean
        Public MustOverride Function SetPageMarkerTag() As String
        Public MustOverride Function Save(ByVal fio As KernFileIO.KernFileIO) As Boolean
        Public MustOverride Sub Draw(ByVal graf As Drawing.Graphics, ByVal xi As Integer, ByVal yi As Integer, ByVal wi As Integer, ByVal hi As Integer)
        Public MustOverride Sub DrawThumbnail(ByVal graf As Drawing.Graphics, ByVal wi As Integer, ByVal hi As Integer)
        Public MustOverride Function ExportHTMLLayoutObjectPre(ByVal fio As KernFileIO.KernFileIO, ByVal strFrameStart As String, ByVal strFrameEnd As String, ByVal alt As String, ByVal userid As String, ByRef tab As Integer) As Boolean
        Public MustOverride Function ExportToDHTML(ByVal fio As KernFileIO.KernFileIO, ByVal userid As String, ByVal strBaseParam As String) As Boolean
        Public MustOverride Function GetPresetName() As String
        Public MustOverride Function GetPropertyClass() As Object
        Public MustOverride Sub GetAnchorFlags(ByRef bMove As Boolean, ByRef bForceProportional As Boolean, ByRef bLeft As Boolean, ByRef bTop As Boolean, ByRef bRight As Boolean, ByRef bBottom As Boolean)
        Public MustOverride Sub CopyFrom(ByVal obj As CLMManageObject)
        Public MustOverride Sub GetDefaultWH(ByRef w As Integer, ByRef h As Integer)
        Public MustOverride Function WantLink() As Integer
        Public MustOverride Sub ShowTabElement(ByVal tab As TabPage)
        Public MustOverride Sub SetTabOptions(ByVal tab As Object)
        Public MustOverride Sub SetTabActions(ByVal tab As Object)
        Public MustOverride Sub SetTabRollOver(ByVal tab As Object)

        ' Writes the object's CSS rule: its id with the declarations in strCSSObj.
        Public Overridable Function ExportCSSObject(ByVal fio As KernFileIO.KernFileIO, ByVal strCSSObj As String, ByVal strCSSFrame As String, ByVal userid As String, ByVal zindex As Integer, ByVal visible As Boolean, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Boolean
            fio.WriteString("#" + userid + " {" + strCSSObj + "}")
            Return True
        End Function
    End Class
End Namespace
