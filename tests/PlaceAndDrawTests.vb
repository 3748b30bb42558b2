''' <summary>
''' Checks how the button sizes, places and paints itself. Painting is tested by drawing onto a
''' white bitmap through Canvas and then sampling pixels. Blank is the colour these tests expect
''' inside the drawn image, and White marks pixels nothing was drawn on. Size tests read the
''' wrapper's w and h after Init, LoadBitmap or UpdateSize, and language tests read m_currentlang to
''' see which images the button chose.
''' </summary>
Public Class PlaceAndDrawTests
    ''' <summary>
    ''' The colour expected at every pixel covered by the button's image.
    ''' </summary>
    Private Shared ReadOnly Blank As Integer = Drawing.Color.FromArgb(224, 224, 224).ToArgb()
    Private Shared ReadOnly White As Integer = Drawing.Color.White.ToArgb()

    ' Draws with the given painter on a white canvas and gives it back.
    Private Function Canvas(ByVal paint As Action(Of Drawing.Graphics), ByVal w As Integer, ByVal h As Integer) As Drawing.Bitmap
        Dim bmp As New Drawing.Bitmap(w, h)
        Using g = Drawing.Graphics.FromImage(bmp)
            ' Cleared first so that any pixel the painter leaves alone compares equal to White.
            g.Clear(Drawing.Color.White)
            paint(g)
        End Using
        Return bmp
    End Function

    <Fact>
    Public Sub PlacedButtonTakesTheSizeOfItsImage()
        Dim b = NewButton()
        Dim w, h As Integer
        b.GetDefaultWH(w, h)
        Assert.Equal({107, 26}, {w, h})
        Assert.Equal("Paypal", b.GetPresetName())
        Assert.Equal(0, b.WantLink())
        Dim flags(5) As Boolean
        b.GetAnchorFlags(flags(0), flags(1), flags(2), flags(3), flags(4), flags(5))
        ' Only bMove is set: the object can be moved but anchors to no edge and keeps no fixed
        ' proportions.
        Assert.Equal({True, False, False, False, False, False}, flags)
        Assert.True(b.m_objectwrp.IsCanBeParent)
    End Sub

    <Fact>
    Public Sub MobileLayoutButtonFloatsWithNoChildren()
        ' The margins are set to 8 before Init so the test can show Init overwriting them.
        Dim o As New LMHypKernelWrp10.CLMObject(New LMHypKernelWrp10.CLMKernel With {.isjQueryMobileVersion = True}) With {.margin_left = 8, .margin_right = 8}
        Dim b As New OBJPaypal
        b.Init(o)
        Assert.False(o.IsCanBeParent)
        ' Expected: floating 1, margins 3 top and bottom, 0 left and right.
        Assert.Equal({1, 3, 3, 0, 0}, {o.floating, o.margin_top, o.margin_bottom, o.margin_left, o.margin_right})
    End Sub

    <Fact>
    Public Sub DrawStretchesTheImageToTheFrame()
        Dim b = NewButton()
        ' The frame runs from 10 to 210 across and 10 to 60 down. (15,15) and (200,55) lie inside
        ' it, so they must be Blank; (5,5) lies outside and stays White.
        Dim bmp = Canvas(Sub(g) b.Draw(g, 10, 10, 200, 50), 220, 70)
        Assert.Equal(Blank, bmp.GetPixel(15, 15).ToArgb())
        Assert.Equal(Blank, bmp.GetPixel(200, 55).ToArgb())
        Assert.Equal(White, bmp.GetPixel(5, 5).ToArgb())
    End Sub

    <Fact>
    Public Sub FullWidthMobileDrawCentresTheImageAtItsNaturalWidth()
        Dim b = NewButton("EN", True, 1)
        ' The image keeps its natural 107 width and is centred: (307 - 107) / 2 = 100, so it
        ' covers x 100 to 206. That makes 95 and 212 White, and 105 and 200 Blank.
        Dim bmp = Canvas(Sub(g) b.Draw(g, 0, 0, 307, 26), 307, 26)
        Assert.Equal(White, bmp.GetPixel(95, 13).ToArgb())
        Assert.Equal(Blank, bmp.GetPixel(105, 13).ToArgb())
        Assert.Equal(Blank, bmp.GetPixel(200, 13).ToArgb())
        Assert.Equal(White, bmp.GetPixel(212, 13).ToArgb())
    End Sub

    <Fact>
    Public Sub ThumbnailFitsTheObjectIntoTheBox()
        Dim b = NewButton()
        b.m_objectwrp.w = 100
        b.m_objectwrp.h = 50
        ' Fitting 100x50 into 60x60 with its proportions kept gives 60x30 starting at row 15. Rows
        ' 10 and 50 fall outside it; column 1 at row 30 falls inside.
        Dim bmp = Canvas(Sub(g) b.DrawThumbnail(g, 60, 60), 60, 60)
        Assert.Equal(White, bmp.GetPixel(30, 10).ToArgb())
        Assert.Equal(Blank, bmp.GetPixel(30, 30).ToArgb())
        Assert.Equal(Blank, bmp.GetPixel(1, 30).ToArgb())
        Assert.Equal(White, bmp.GetPixel(30, 50).ToArgb())
    End Sub

    <Fact>
    Public Sub DrawReloadsTheImagesWhenThePageLanguageChanges()
        Dim b = NewButton()
        Dim page As LMHypPageWRP10.CLMPage = Kernel(b).Objects(Kernel(b).GetPageObjectName())
        Canvas(Sub(g) b.Draw(g, 0, 0, 10, 10), 10, 10)
        ' The page language comes back upper-cased.
        Assert.Equal("EN", b.m_currentlang)

        page.WebResLang = "nl"
        Canvas(Sub(g) b.Draw(g, 0, 0, 10, 10), 10, 10)
        ' Draw notices the page's new language and reloads its images for it.
        Assert.Equal("NL", b.m_currentlang)
        Assert.NotNull(b.m_bmpBuyNow)
    End Sub

    <Fact>
    Public Sub WithoutAPageTheEditorsLanguageIsUsed()
        Dim b = NewButton(Nothing)
        Kernel(b).ApplicationLanguage = "de-DE"
        Dim w, h As Integer
        b.GetDefaultWH(w, h)
        ' With no page, "de-DE" from the editor gives DE, and the size stays 107x26.
        Assert.Equal("DE", b.m_currentlang)
        Assert.Equal({107, 26}, {w, h})
    End Sub

    <Fact>
    Public Sub TypeChangeResizesTheObjectAndTellsTheHost()
        Dim b = NewButton()
        Dim told As New List(Of String)
        AddHandler Kernel(b).SizeChanged, Sub(name) told.Add(name)
        b.LoadBitmap()
        b.m_buttype = OBJPaypal.ButType.ViewCart
        b.UpdateSize()
        ' View Cart takes its image's 130x32. The host hears of the size twice, each time with the
        ' object's name.
        Assert.Equal({130, 32}, {b.m_objectwrp.w, b.m_objectwrp.h})
        Assert.Equal({"Paypal1", "Paypal1"}, told)
    End Sub

    <Fact>
    Public Sub FullWidthMobileSizeKeepsTheLayoutsWidth()
        Dim b = NewButton("EN", True, 1)
        b.m_objectwrp.w = 300
        b.m_buttype = OBJPaypal.ButType.AddToCart
        b.LoadBitmap()
        ' Full width keeps the layout's 300 width, and only the height follows the image.
        Assert.Equal({300, 26}, {b.m_objectwrp.w, b.m_objectwrp.h})
    End Sub
End Class
