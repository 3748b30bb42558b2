<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabPaypal
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabPaypal))
        Me.ImageUtilList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboButType = New System.Windows.Forms.ComboBox()
        Me.PanelProduct = New System.Windows.Forms.Panel()
        Me.CheckMoreThanOne = New System.Windows.Forms.CheckBox()
        Me.ComboCurrency = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextProductPrice = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextProductName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PanelViewCart = New System.Windows.Forms.Panel()
        Me.TextEmail = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelName = New System.Windows.Forms.Panel()
        Me.UcManageNameAndAlt1 = New LMWebCreatorKernelRes10.UCManageNameAndAlt()
        Me.PanelProduct.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.Panel2.SuspendLayout
        Me.Panel3.SuspendLayout
        Me.PanelViewCart.SuspendLayout
        Me.Panel4.SuspendLayout
        Me.PanelName.SuspendLayout
        Me.SuspendLayout
        '
        'ImageUtilList
        '
        Me.ImageUtilList.ImageStream = CType(resources.GetObject("ImageUtilList.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageUtilList.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageUtilList.Images.SetKeyName(0, "")
        Me.ImageUtilList.Images.SetKeyName(1, "")
        Me.ImageUtilList.Images.SetKeyName(2, "")
        Me.ImageUtilList.Images.SetKeyName(3, "")
        Me.ImageUtilList.Images.SetKeyName(4, "")
        Me.ImageUtilList.Images.SetKeyName(5, "")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'ComboButType
        '
        resources.ApplyResources(Me.ComboButType, "ComboButType")
        Me.ComboButType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboButType.FormattingEnabled = true
        Me.ComboButType.Items.AddRange(New Object() {resources.GetString("ComboButType.Items"), resources.GetString("ComboButType.Items1"), resources.GetString("ComboButType.Items2")})
        Me.ComboButType.Name = "ComboButType"
        Me.ToolTip1.SetToolTip(Me.ComboButType, resources.GetString("ComboButType.ToolTip"))
        '
        'PanelProduct
        '
        resources.ApplyResources(Me.PanelProduct, "PanelProduct")
        Me.PanelProduct.Controls.Add(Me.CheckMoreThanOne)
        Me.PanelProduct.Controls.Add(Me.ComboCurrency)
        Me.PanelProduct.Controls.Add(Me.Label5)
        Me.PanelProduct.Controls.Add(Me.TextProductPrice)
        Me.PanelProduct.Controls.Add(Me.Label4)
        Me.PanelProduct.Controls.Add(Me.TextProductName)
        Me.PanelProduct.Controls.Add(Me.Label3)
        Me.PanelProduct.Name = "PanelProduct"
        Me.ToolTip1.SetToolTip(Me.PanelProduct, resources.GetString("PanelProduct.ToolTip"))
        '
        'CheckMoreThanOne
        '
        resources.ApplyResources(Me.CheckMoreThanOne, "CheckMoreThanOne")
        Me.CheckMoreThanOne.Name = "CheckMoreThanOne"
        Me.ToolTip1.SetToolTip(Me.CheckMoreThanOne, resources.GetString("CheckMoreThanOne.ToolTip"))
        Me.CheckMoreThanOne.UseVisualStyleBackColor = true
        '
        'ComboCurrency
        '
        resources.ApplyResources(Me.ComboCurrency, "ComboCurrency")
        Me.ComboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCurrency.FormattingEnabled = true
        Me.ComboCurrency.Items.AddRange(New Object() {resources.GetString("ComboCurrency.Items"), resources.GetString("ComboCurrency.Items1"), resources.GetString("ComboCurrency.Items2"), resources.GetString("ComboCurrency.Items3"), resources.GetString("ComboCurrency.Items4"), resources.GetString("ComboCurrency.Items5"), resources.GetString("ComboCurrency.Items6"), resources.GetString("ComboCurrency.Items7"), resources.GetString("ComboCurrency.Items8"), resources.GetString("ComboCurrency.Items9"), resources.GetString("ComboCurrency.Items10"), resources.GetString("ComboCurrency.Items11"), resources.GetString("ComboCurrency.Items12"), resources.GetString("ComboCurrency.Items13"), resources.GetString("ComboCurrency.Items14"), resources.GetString("ComboCurrency.Items15"), resources.GetString("ComboCurrency.Items16"), resources.GetString("ComboCurrency.Items17"), resources.GetString("ComboCurrency.Items18"), resources.GetString("ComboCurrency.Items19"), resources.GetString("ComboCurrency.Items20"), resources.GetString("ComboCurrency.Items21"), resources.GetString("ComboCurrency.Items22"), resources.GetString("ComboCurrency.Items23")})
        Me.ComboCurrency.Name = "ComboCurrency"
        Me.ToolTip1.SetToolTip(Me.ComboCurrency, resources.GetString("ComboCurrency.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'TextProductPrice
        '
        resources.ApplyResources(Me.TextProductPrice, "TextProductPrice")
        Me.TextProductPrice.Name = "TextProductPrice"
        Me.ToolTip1.SetToolTip(Me.TextProductPrice, resources.GetString("TextProductPrice.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'TextProductName
        '
        resources.ApplyResources(Me.TextProductName, "TextProductName")
        Me.TextProductName.Name = "TextProductName"
        Me.ToolTip1.SetToolTip(Me.TextProductName, resources.GetString("TextProductName.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ComboButType)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.PanelName)
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.PanelProduct)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.PanelViewCart)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'PanelViewCart
        '
        resources.ApplyResources(Me.PanelViewCart, "PanelViewCart")
        Me.PanelViewCart.Controls.Add(Me.TextEmail)
        Me.PanelViewCart.Controls.Add(Me.Label6)
        Me.PanelViewCart.Name = "PanelViewCart"
        Me.ToolTip1.SetToolTip(Me.PanelViewCart, resources.GetString("PanelViewCart.ToolTip"))
        '
        'TextEmail
        '
        resources.ApplyResources(Me.TextEmail, "TextEmail")
        Me.TextEmail.Name = "TextEmail"
        Me.ToolTip1.SetToolTip(Me.TextEmail, resources.GetString("TextEmail.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'PanelName
        '
        resources.ApplyResources(Me.PanelName, "PanelName")
        Me.PanelName.Controls.Add(Me.UcManageNameAndAlt1)
        Me.PanelName.Name = "PanelName"
        Me.ToolTip1.SetToolTip(Me.PanelName, resources.GetString("PanelName.ToolTip"))
        '
        'UcManageNameAndAlt1
        '
        resources.ApplyResources(Me.UcManageNameAndAlt1, "UcManageNameAndAlt1")
        Me.UcManageNameAndAlt1.Name = "UcManageNameAndAlt1"
        Me.ToolTip1.SetToolTip(Me.UcManageNameAndAlt1, resources.GetString("UcManageNameAndAlt1.ToolTip"))
        '
        'TabPaypal
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel2)
        Me.Name = "TabPaypal"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.PanelProduct.ResumeLayout(false)
        Me.PanelProduct.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel3.ResumeLayout(false)
        Me.PanelViewCart.ResumeLayout(false)
        Me.PanelViewCart.PerformLayout
        Me.Panel4.ResumeLayout(false)
        Me.Panel4.PerformLayout
        Me.PanelName.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PanelName As System.Windows.Forms.Panel
    Friend WithEvents UcManageNameAndAlt1 As LMWebCreatorKernelRes10.UCManageNameAndAlt
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboButType As System.Windows.Forms.ComboBox
    Friend WithEvents PanelProduct As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextProductPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextProductName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CheckMoreThanOne As System.Windows.Forms.CheckBox
    Friend WithEvents PanelViewCart As System.Windows.Forms.Panel
    Friend WithEvents TextEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ImageUtilList As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
