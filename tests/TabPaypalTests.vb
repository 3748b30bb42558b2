''' <summary>
''' Drives the button's editing tab as a person would, and checks the button's fields and the
''' kernel's undo count after each change. The tab is cached in the shared m_tabelems. The first
''' test therefore clears it. The second shows that another button reuses the same control, reloaded
''' with that button's values, and that edits reach only the button shown. Controls are found by
''' name, and their protected On methods are called by reflection, since setting Text raises no key
''' or focus events.
''' </summary>
Public Class TabPaypalTests
    Private Function Find(Of T As Control)(ByVal page As TabPage, ByVal name As String) As T
        ' Searches nested controls and takes the first match; an unknown name throws.
        Return CType(page.Controls.Find(name, True)(0), T)
    End Function

    ' Raises a control's event as a person's key press or leaving the box would.
    Private Sub Raise(ByVal c As Control, ByVal onEvent As String, ByVal e As EventArgs)
        ' Looks up the non-public instance method on Control, so it works for any control type.
        GetType(Control).GetMethod(onEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    <Fact>
    Public Sub TabEditsTheButtonWithOneUndoStepForEachChange()
        ' Clears the cache so this test builds its own tab. Tests run one at a time because this
        ' dictionary is shared.
        KernelManageObject.CLMManageObject.m_tabelems.Clear()
        Dim b = NewButton()
        b.m_email = "old@example.com"
        b.m_currencystr = "USD"
        Dim w, h As Integer
        b.GetDefaultWH(w, h)
        Dim page As New TabPage
        b.ShowTabElement(page)
        Dim undo = Kernel(b)

        Dim email = Find(Of TextBox)(page, "TextEmail"), product = Find(Of TextBox)(page, "TextProductName")
        Dim price = Find(Of TextBox)(page, "TextProductPrice"), currency = Find(Of ComboBox)(page, "ComboCurrency")
        Assert.Equal("old@example.com", email.Text)
        ' The combo shows the currency's label, not the bare code.
        Assert.Equal("U.S. Dollar (USD)", currency.Text)
        Assert.Equal(0, undo.UndoSteps)

        email.Text = "new@example.com"
        Raise(email, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        Raise(email, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("new@example.com", b.m_email)
        ' Enter commits the change, and leaving the box with nothing changed adds no second undo
        ' step.
        Assert.Equal(1, undo.UndoSteps)

        product.Text = "Typo"
        Raise(product, "OnKeyUp", New KeyEventArgs(Keys.Escape))
        ' Escape puts back the button's value, empty here, and commits nothing.
        Assert.Equal("", product.Text)
        product.Text = "Tea"
        Raise(product, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("Tea", b.m_productname)
        Assert.Equal(2, undo.UndoSteps)

        price.Text = "1,234.5.6 EUR"
        Raise(price, "OnLostFocus", EventArgs.Empty)
        ' Letters, spaces and commas are dropped, and only the first decimal point is kept:
        ' "1,234.5.6 EUR" becomes "1234.56".
        Assert.Equal("1234.56", b.m_productprice)
        Assert.Equal("1234.56", price.Text)
        price.Text = "1234.56x"
        Raise(price, "OnLostFocus", EventArgs.Empty)
        ' "1234.56x" cleans to the same value, so the count stays at 3.
        Assert.Equal(3, undo.UndoSteps)

        currency.SelectedIndex = currency.FindStringExact("Euro (EUR)")
        Find(Of CheckBox)(page, "CheckMoreThanOne").Checked = True
        Assert.Equal("EUR", b.m_currencystr)
        Assert.True(b.m_morethanone)
        ' The currency and the checkbox each add one step.
        Assert.Equal(5, undo.UndoSteps)

        Find(Of ComboBox)(page, "ComboButType").SelectedIndex = OBJPaypal.ButType.ViewCart
        Assert.Equal(2, b.m_buttype)
        ' View Cart disables the product fields, resizes the object and adds one undo step.
        Assert.False(Find(Of Panel)(page, "PanelProduct").Enabled)
        Assert.Equal({130, 32}, {b.m_objectwrp.w, b.m_objectwrp.h})
        Assert.Equal(6, undo.UndoSteps)
    End Sub

    <Fact>
    Public Sub TheCachedTabIsResetForTheButtonShown()
        Dim a = NewButton()
        a.m_email = "a@example.com"
        Dim first As New TabPage
        a.ShowTabElement(first)
        Dim tab = first.Controls(0)

        Dim b = NewButton()
        b.m_buttype = OBJPaypal.ButType.AddToCart
        b.m_email = "b@example.com"
        ' Showing the tab cleans "3,5" to "35" without recording an undo step.
        b.m_productprice = "3,5"
        Dim page As New TabPage
        b.ShowTabElement(page)

        Assert.Same(tab, page.Controls(0))
        Assert.Equal("b@example.com", Find(Of TextBox)(page, "TextEmail").Text)
        Assert.Equal(1, Find(Of ComboBox)(page, "ComboButType").SelectedIndex)
        Assert.True(Find(Of Panel)(page, "PanelProduct").Enabled)
        ' For Add to Cart the more-than-one choice is disabled.
        Assert.False(Find(Of CheckBox)(page, "CheckMoreThanOne").Enabled)
        Assert.Equal("35", b.m_productprice)
        Assert.Equal(0, Kernel(b).UndoSteps)

        Dim email = Find(Of TextBox)(page, "TextEmail")
        email.Text = "c@example.com"
        Raise(email, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        Assert.Equal("c@example.com", b.m_email)
        ' The edit reaches b only; a, whose tab was reused, keeps its e-mail.
        Assert.Equal("a@example.com", a.m_email)
    End Sub
End Class
