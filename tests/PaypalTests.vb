''' <summary>
''' Exercises the PayPal button's page-file record, its HTML, CSS and script export, and how it
''' fills the host's property grid and tabs. Each test builds fresh buttons through NewButton, then
''' either writes into an in-memory KernFileIO and reads every line back with Written, or feeds
''' lines in through FileOf. A saved record has a header line holding the button type, a currency
''' index, the more-than-one flag and a currency code, followed by the e-mail, product name and
''' price lines, with "NULL" standing for an empty text. HostTab takes the place of a host tab and
''' keeps whatever arguments the button hands to its Init.
''' </summary>
Public Class SaveLoadTests
    <Fact>
    Public Sub SaveWritesTheRecordWithNullForEmptyFields()
        Dim b = NewButton()
        ' Expected header "0 -1 1 USD": type 0 by default, index -1, and 1 for more-than-one. The
        ' empty product name is saved as "NULL".
        b.m_morethanone = True
        b.m_currencystr = "USD"
        b.m_email = "shop@example.com"
        b.m_productprice = "9.50"
        Dim fio As New KernFileIO.KernFileIO()

        Assert.Equal("Paypal {", b.SetPageMarkerTag())
        Assert.True(b.Save(fio))
        Assert.Equal({"0 -1 1 USD", "shop@example.com", "NULL", "9.50"}, Written(fio))
    End Sub

    <Fact>
    Public Sub LoadReadsBackWhatSaveWrote()
        Dim b = NewButton()
        b.m_buttype = OBJPaypal.ButType.AddToCart
        b.m_currencystr = "JPY"
        b.m_productname = "Mug"
        Dim fio As New KernFileIO.KernFileIO()
        b.Save(fio)
        ' Adds the same closing line SavePage writes, so Load reads a record shaped like a real
        ' page file.
        fio.WriteString("}")
        fio.SeekFromSet(0)

        Dim c = NewButton()
        Assert.True(c.Load(fio))
        ' AddToCart reads back as 1, and the currency index is -1 whenever a code is stored.
        Assert.Equal({1, -1}, {c.m_buttype, c.m_currency})
        Assert.False(c.m_morethanone)
        ' The empty e-mail and price went out as "NULL" and come back as empty strings.
        Assert.Equal({"JPY", "", "Mug", ""}, {c.m_currencystr, c.m_email, c.m_productname, c.m_productprice})
    End Sub

    <Fact>
    Public Sub LoadTurnsLegacyCurrencyIndexesIntoCodes()
        Dim b = NewButton()
        ' A three-token header has no code, so the index is used instead: 1 comes back as USD, and
        ' the index is then reset to -1.
        Assert.True(b.Load(FileOf("0 1 1", "a@b.c", "Tea", "2")))
        Assert.Equal("USD", b.m_currencystr)
        Assert.Equal(-1, b.m_currency)
        Assert.True(b.m_morethanone)

        ' No code after -1 keeps the current one, and an empty one falls back to EUR.
        b.m_currencystr = ""
        ' With index -1, no code and an empty current code, the EUR fallback applies.
        Assert.True(b.Load(FileOf("0 -1 0", "a@b.c", "Tea", "2")))
        Assert.Equal("EUR", b.m_currencystr)
    End Sub

    <Fact>
    Public Sub LoadOfARecordEndingAfterTheEmailLeavesTheMarkerUnread()
        Dim b = NewButton()
        b.m_productname = "Old"
        ' A "}" right after the e-mail ends the record early and clears the product fields, even
        ' the stale "Old".
        Dim fio = FileOf("2 -1 0 CAD", "a@b.c", "}")

        Assert.True(b.Load(fio))
        Assert.Equal({"a@b.c", "", ""}, {b.m_email, b.m_productname, b.m_productprice})
        Dim rest As String = Nothing
        ' Load must peek without consuming: the "}" is still the next line for the page reader.
        fio.LoadStringW(rest)
        Assert.Equal("}", rest)

        ' An e-mail saved as "NULL" is empty there too.
        Assert.True(b.Load(FileOf("2 -1 0 CAD", "NULL", "}")))
        Assert.Equal("", b.m_email)
    End Sub

    <Fact>
    Public Sub LoadOfABadRecordAnswersFalse()
        ' A non-numeric header fails.
        Assert.False(NewButton().Load(FileOf("buy now EUR", "a@b.c", "Tea", "2")))
        ' A header with only two tokens fails.
        Assert.False(NewButton().Load(FileOf("0 -1")))
        ' Running out of lines after the product name fails.
        Assert.False(NewButton().Load(FileOf("0 -1 0 EUR", "a@b.c", "Tea")))
    End Sub

    <Fact>
    Public Sub CopyFromTakesEverySavedSetting()
        Dim a = NewButton()
        a.m_buttype = 1
        a.m_email = "x@y.z"
        a.m_productname = "Cap"
        a.m_productprice = "3"
        a.m_morethanone = True
        a.m_currencystr = "GBP"
        Dim b = NewButton()
        b.CopyFrom(a)

        Dim fa As New KernFileIO.KernFileIO(), fb As New KernFileIO.KernFileIO()
        a.Save(fa)
        b.Save(fb)
        ' Comparing saved output, not fields, covers every setting that Save writes, whatever its
        ' name.
        Assert.Equal(Written(fa), Written(fb))
    End Sub
End Class

Public Class ExportTests
    Private Function Html(ByVal b As OBJPaypal) As String
        Dim fio As New KernFileIO.KernFileIO()
        Assert.True(b.ExportHTMLLayoutObjectPre(fio, "", "", "", "pp1", 0))
        ' Joined with LF, so a single test string can check both the opening and the closing tags.
        Return String.Join(vbLf, Written(fio))
    End Function

    <Fact>
    Public Sub BuyNowFormIsInThePageLanguageWithTheQuantityChoice()
        ' The lower-case "fr" is used as given in the form URL but becomes fr_FR in the image
        ' path.
        Dim b = NewButton("fr")
        b.m_email = "shop@example.com"
        b.m_productname = "Jo's tea"
        b.m_productprice = "4.5"
        b.m_currencystr = "CHF"
        b.m_morethanone = True
        Dim page = Html(b)

        Assert.StartsWith("<div id='pp1' >", page)
        Assert.Contains("action='https://www.paypal.com/fr/cgi-bin/webscr'", page)
        Assert.Contains("name='business' value='shop@example.com'", page)
        Assert.Contains("name='cmd' value='_xclick'", page)
        ' The apostrophe is escaped so the single-quoted value attribute is not cut short.
        Assert.Contains("name='item_name' value='Jo&apos;s tea'", page)
        Assert.Contains("name='amount' value='4.5'", page)
        Assert.Contains("name='currency_code' value='CHF'", page)
        ' The quantity field appears for Buy Now with more-than-one set. The cart case below shows
        ' it is left out for cart buttons.
        Assert.Contains("name='undefined_quantity' value='1'", page)
        Assert.Contains("fr_FR/i/btn/btn_buynow_LG.gif", page)
        Assert.EndsWith("</form>" + vbLf + "</div>", page)
    End Sub

    <Fact>
    Public Sub CartButtonsSendTheirOwnCommand()
        Dim b = NewButton("DE")
        b.m_buttype = OBJPaypal.ButType.AddToCart
        b.m_productname = "Cap"
        b.m_morethanone = True
        Dim page = Html(b)
        Assert.Contains("name='cmd' value='_cart'", page)
        Assert.Contains("name='add' value='1'", page)
        Assert.Contains("name='item_name' value='Cap'", page)
        Assert.DoesNotContain("undefined_quantity", page)
        Assert.Contains("de_DE/i/btn/btn_cart_LG.gif", page)

        ' View Cart sends neither product nor currency fields, only display.
        b.m_buttype = OBJPaypal.ButType.ViewCart
        page = Html(b)
        Assert.Contains("name='display' value='1'", page)
        Assert.DoesNotContain("item_name", page)
        Assert.DoesNotContain("currency_code", page)
        Assert.Contains("de_DE/i/btn/btn_viewcart_LG.gif", page)
    End Sub

    <Fact>
    Public Sub MobileFullWidthCentresTheButtonAndTakesTheWholeWidth()
        Dim b = NewButton("EN", True, 1)
        ' Full width in the mobile layout adds the centring attribute after the id.
        Assert.StartsWith("<div id='pp1'  align='center'>", Html(b))

        Dim fio As New KernFileIO.KernFileIO()
        Assert.True(b.ExportCSSObject(fio, "left:10px;width:120px;top:5px;", "", "pp1", 1, True, 10, 5, 120, 26))
        ' Only the width declaration changes; the others keep their text and order.
        Assert.Equal({"#pp1 {left:10px;width:100%;top:5px;}"}, Written(fio))
    End Sub

    <Fact>
    Public Sub CssKeepsItsWidthOutsideTheFullWidthMobileLayout()
        ' Non-mobile, and mobile without full width, both leave the width as given.
        For Each b In {NewButton(), NewButton("EN", True, 0)}
            Dim fio As New KernFileIO.KernFileIO()
            b.ExportCSSObject(fio, "left:10px;width:120px;", "", "pp1", 1, True, 10, 5, 120, 26)
            Assert.Equal({"#pp1 {left:10px;width:120px;}"}, Written(fio))
        Next
    End Sub

    <Fact>
    Public Sub ScriptObjectIsWrittenOutsideTheMobileLayoutOnly()
        Dim fio As New KernFileIO.KernFileIO()
        Assert.True(NewButton().ExportToDHTML(fio, "pp1", "'pp1',0"))
        ' The script line wraps strBaseParam as given.
        Assert.Equal({"LMObjects[objindex++] = LMDiv('pp1',0);"}, Written(fio))

        fio = New KernFileIO.KernFileIO()
        Assert.True(NewButton("EN", True).ExportToDHTML(fio, "pp1", "'pp1',0"))
        Assert.Empty(Written(fio))
    End Sub
End Class

' Records what the plug-in hands to one of the host's tabs.
Public Class HostTab
    Public Visible As Boolean
    ''' <summary>
    ''' Holds obj, name, the two flags, then the event names and descriptions, in Init's order.
    ''' </summary>
    Public Args() As Object

    Public Sub Init(ByVal obj As Object, ByVal name As String, Optional ByVal a As Boolean = False, Optional ByVal b As Boolean = False, Optional ByVal names() As String = Nothing, Optional ByVal descriptions() As String = Nothing)
        Args = {obj, name, a, b, names, descriptions}
    End Sub
End Class

Public Class HostPartsTests
    <Fact>
    Public Sub PropertyClassHidesTheInheritedPropertiesFromTheGrid()
        Dim b = NewButton()
        b.m_objectwrp.w = 120
        Dim grid = TryCast(b.GetPropertyClass(), PaypalPropertyClass)
        Assert.NotNull(grid)

        ' Only properties marked browsable are listed, so the inherited ones are expected to be
        ' absent.
        Dim shown = ComponentModel.TypeDescriptor.GetProperties(grid, {ComponentModel.BrowsableAttribute.Yes})
        For Each name In {"Link", "Maximize", "Width", "Height", "ToolTip", "RollOver", "Event_Action"}
            Assert.Null(shown.Find(name, False))
        Next
        Assert.Equal(120, grid.Width)
        ' Hidden from the grid but still readable: the value comes from the wrapper's w set above.
        Assert.Equal(120, ComponentModel.TypeDescriptor.GetProperties(grid)("Width").GetValue(grid))
    End Sub

    <Fact>
    Public Sub HostTabsAreSetUpForThisButton()
        Dim b = NewButton()
        b.m_objectwrp.EventsName = {"OnClick"}
        b.m_objectwrp.EventsDescription = {"Click"}
        Dim options As New HostTab, actions As New HostTab, rollover As New HostTab

        b.SetTabOptions(options)
        b.SetTabActions(actions)
        b.SetTabRollOver(rollover)

        Assert.Equal(New Object() {b.m_objectwrp, "Paypal", False, False, Nothing, Nothing}, options.Args)
        ' Only the actions tab gets both flags and the wrapper's event names and descriptions.
        Assert.Equal(New Object() {b.m_objectwrp, "", True, True, New String() {"OnClick"}, New String() {"Click"}}, actions.Args)
        Assert.Equal(New Object() {b.m_objectwrp, "", False, False, Nothing, Nothing}, rollover.Args)
        Assert.True(options.Visible And actions.Visible And rollover.Visible)
    End Sub
End Class
