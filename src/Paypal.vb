' Models a PayPal button object for a page editor: it draws a localized Buy Now, Add to Cart or
' View Cart bitmap at design time and exports the button as an HTML form that posts to PayPal.
' Init must run first, because it stores the object wrapper, fetches the kernel and builds the
' property class that every later call relies on. The language code comes from the page, or else
' from the application. It selects the resource bitmaps, the form URLs and the button images. The
' bitmaps set the object's size, and m_currentlang caches which language they were loaded for.
' Settings persist as one space-separated line followed by three strings, which Load and Save read
' and write in the same order.
Imports KernFileIO

Imports System.Runtime.InteropServices

Imports System.Drawing

Imports KernelManageObject
Imports LMWebCreatorKernelRes10

''' <summary>
''' Holds the button settings in public fields that the tab UI and CopyFrom read and write directly.
''' Draw and GetDefaultWH reload the bitmaps only when the language code differs from m_currentlang.
''' </summary>
Public Class OBJPaypal
    Inherits KernelManageObject.CLMManageObject

    Public m_vbh As New VBHelpers

    Private m_kernel As LMHypKernelWrp10.CLMKernel

    ''' <summary>
    ''' Returned by GetPropertyClass and built in Init with a back reference to this object.
    ''' </summary>
    Public m_netcomclass As PaypalPropertyClass   'ne doit pas etre private sinon ca ne marche pas

    Public m_currentlang As String = ""

    ''' <summary>
    ''' Holds a ButType value (0 BuyNow, 1 AddToCart, 2 ViewCart) and is saved as the first token of
    ''' the settings line.
    ''' </summary>
    Public m_buttype As Integer = 0
    Public m_email As String = ""
    Public m_productname As String = ""
    ''' <summary>
    ''' Kept as text and written verbatim into the form's amount field.
    ''' </summary>
    Public m_productprice As String = ""
    ''' <summary>
    ''' Used only by Buy Now export, where it emits undefined_quantity so the buyer can choose a
    ''' quantity.
    ''' </summary>
    Public m_morethanone As Boolean = False
    ''' <summary>
    ''' Currency index from the settings line. Load maps 0, 1 and 2 to EUR, USD and CAD in
    ''' m_currencystr and then resets this to -1, so m_currencystr is the value that export uses.
    ''' </summary>
    Public m_currency As Integer = -1
    Public m_currencystr As String = "EUR"

    Enum ButType As Integer
        BuyNow
        AddToCart
        ViewCart
    End Enum

    'Drawing
    Public m_bmpViewCart As Bitmap
    Public m_bmpAddToCart As Bitmap
    Public m_bmpBuyNow As Bitmap
    ''' <summary>
    ''' Localized button images are read from the "RalsaRia.strings" resources of this assembly.
    ''' </summary>
    Private m_ResMan As New System.Resources.ResourceManager("RalsaRia.strings", [GetType]().Assembly)

    'Constructor-destructor
    Public Overrides Sub Init(ByVal objet As Object)
        ' Must be assigned before anything else, since m_objectwrp reads this field and GetKernel
        ' is called through it.
        Me.m_privateobjectwrp = objet
        Me.m_objectwrp.GetKernel(Me.m_kernel)

        Me.m_netcomclass = New PaypalPropertyClass(m_objectwrp, Me)
        Me.SupportsApparition = True

        ' In the jQuery Mobile variant the button becomes a floating block that cannot hold
        ' children and has only top and bottom margins.
        If m_kernel.isjQueryMobileVersion Then
            Me.m_objectwrp.IsCanBeParent = False
            Me.m_objectwrp.floating = 1
            Me.m_objectwrp.margin_top = 3
            Me.m_objectwrp.margin_bottom = 3
            Me.m_objectwrp.margin_left = 0
            Me.m_objectwrp.margin_right = 0
        End If
    End Sub

    Public Overrides ReadOnly Property ObjectName() As String
        Get
            ' The wrapper is Nothing until Init runs, so the name is empty before then.
            If Me.m_objectwrp Is Nothing Then
                Return ""
            End If
            Return Me.m_objectwrp.objectname
        End Get
    End Property

    ReadOnly Property m_objectwrp() As LMHypKernelWrp10.CLMObject
        Get
            Return m_privateobjectwrp
        End Get
    End Property

    ''' <summary>
    ''' Resource keys are the upper-cased language code plus a suffix; for example, "fr" gives
    ''' "FR_ImageBuyNow". ResourceManager.GetObject returns Nothing for a key it lacks. UpdateSize
    ''' then resizes the object to the newly loaded image.
    ''' </summary>
    Public Sub LoadBitmap()
        Dim lang As String

        lang = GetLanguageCode().ToUpper

        m_bmpViewCart = m_ResMan.GetObject(lang + "_ImageViewCart")
        m_bmpAddToCart = m_ResMan.GetObject(lang + "_ImageAddToCart")
        m_bmpBuyNow = m_ResMan.GetObject(lang + "_ImageBuyNow")

        ' Records the language so that Draw and GetDefaultWH skip reloading until the page
        ' language changes.
        m_currentlang = lang

        UpdateSize()
    End Sub

    ''' <summary>
    ''' Sizes the object wrapper to the bitmap of the current button type and then tells the kernel
    ''' the size changed.
    ''' </summary>
    Public Sub UpdateSize()
        'FIT
        Dim bmp As Bitmap

        Select Case m_buttype
            Case ButType.BuyNow
                m_buttype = ButType.BuyNow
                bmp = m_bmpBuyNow
            Case ButType.AddToCart
                m_buttype = ButType.AddToCart
                bmp = m_bmpAddToCart
            Case ButType.ViewCart
                m_buttype = ButType.ViewCart
                bmp = m_bmpViewCart
        End Select


        ' A full-width mobile button keeps its current width, because ExportCSSObject forces width
        ' to 100%; only the height follows the bitmap. VB's And evaluates both operands.
        If Me.m_kernel.isjQueryMobileVersion And Me.m_objectwrp.IsFullWidth = 1 Then

        Else
            m_objectwrp.w = bmp.Width
        End If

        m_objectwrp.h = bmp.Height

        Me.m_kernel.ReflectSizeChange(Me.ObjectName)
    End Sub

    ''' <summary>
    ''' Reads the settings line, for example "0 -1 1 USD" (Buy Now, currency from the fourth token,
    ''' more than one allowed, USD) or "1 2 0" (Add to Cart, CAD, single quantity). "1" and "0"
    ''' convert to True and False. Any conversion or index error lands in Catch and returns False,
    ''' with fields parsed up to that point left in place.
    ''' </summary>
    Public Overrides Function Load(ByVal fio As KernFileIO.KernFileIO) As Boolean
        Try
            Dim s As String
            fio.LoadStringW(s)
            Dim sa() As String = s.Split(" ")
            m_buttype = sa(0)
            m_currency = sa(1)
            m_morethanone = sa(2)
            Select Case m_currency
                Case -1
                    ' A -1 line may omit the fourth token, in which case EUR becomes the default.
                    If sa.Length = 4 Then
                        m_currencystr = sa(3)
                    End If
                    If m_currencystr = "" Then
                        m_currencystr = "EUR"
                    End If
                Case 0
                    m_currencystr = "EUR"
                Case 1
                    m_currencystr = "USD"
                Case 2
                    m_currencystr = "CAD"
            End Select

            m_currency = -1

            ' "NULL" is the placeholder Save writes for an empty value.
            fio.LoadStringW(m_email)
            If m_email = "NULL" Then
                m_email = ""
            End If
            ' Product name and price are optional. If the next string is "}", the closing marker
            ' of the block opened by "Paypal {", the position is rewound so the caller reads that
            ' marker itself, and both fields stay empty.
            Dim avant_pos As Integer = fio.Tell()
            fio.LoadStringW(m_productname)
            If (m_productname = "}") Then
                fio.SeekFromSet(avant_pos)
                m_productname = ""
                m_productprice = ""
                Return True
            End If
            fio.LoadStringW(m_productprice)

            If m_productname = "NULL" Then
                m_productname = ""
            End If
            If m_productprice = "NULL" Then
                m_productprice = ""
            End If

        Catch
            Return False
        End Try
        Return True
    End Function


    Public Overrides Function SetPageMarkerTag() As String
        ' Opening marker of this object's block in the page file; Load relies on its closing "}"
        ' to detect missing product fields.
        Return "Paypal {"
    End Function

    Public Overrides Function Save(ByVal fio As KernFileIO.KernFileIO) As Boolean
        ' Writes the Boolean as -CInt, so True becomes 1 and False becomes 0. For example, Add to
        ' Cart in CAD gives "1 -1 0 CAD", which Load reads back through the -1 branch.
        fio.WriteString(CStr(m_buttype) + " " + CStr(m_currency) + " " + CStr(-CInt(m_morethanone)) + " " + m_currencystr)

        Dim str As String

        ' Empty strings are written as "NULL" so each field keeps its own slot; Load turns "NULL"
        ' back into an empty string.
        str = m_email
        If (str = "") Then
            str = "NULL"
        End If
        fio.WriteString(str)

        str = m_productname
        If (str = "") Then
            str = "NULL"
        End If
        fio.WriteString(str)


        str = m_productprice
        If (str = "") Then
            str = "NULL"
        End If
        fio.WriteString(str)

        Return True
    End Function


    Public Overrides Sub Draw(ByVal graf As Graphics, ByVal xi As Integer, ByVal yi As Integer, ByVal wi As Integer, ByVal hi As Integer)


        ' Reloads the bitmaps if the page language changed since they were last loaded.
        If m_currentlang <> GetLanguageCode().ToUpper Then
            LoadBitmap()
        End If

        Dim bmp As Bitmap = Nothing
        Select Case m_buttype
            Case ButType.BuyNow
                bmp = m_bmpBuyNow
            Case ButType.AddToCart
                bmp = m_bmpAddToCart
            Case ButType.ViewCart
                bmp = m_bmpViewCart
        End Select

        ' A full-width mobile button keeps its native width, is centred and is stretched only
        ' vertically. With wi 301 and a 100-pixel bitmap, (301-100)/2 = 100.5, which CInt rounds
        ' to the even value 100.
        If Me.m_kernel.isjQueryMobileVersion And Me.m_objectwrp.IsFullWidth = 1 Then
            graf.DrawImage(bmp, xi + CInt((wi - bmp.Width) / 2), yi, bmp.Width, hi)
        Else
            graf.DrawImage(bmp, xi, yi, wi, hi)
        End If
    End Sub


    Public Overrides Sub DrawThumbnail(ByVal graf As Graphics, ByVal wi As Integer, ByVal hi As Integer)
        Dim w, h, xi, yi As Integer
        ' GetBestFitRect derives the placement from the object's size and the thumbnail size; Draw
        ' then renders at that rectangle.
        VBHelpers.GetBestFitRect(Me.m_objectwrp.w, Me.m_objectwrp.h, wi, hi, xi, yi, w, h)

        Me.Draw(graf, xi, yi, w, h)
    End Sub


    Public Overrides Function ExportCSSObject(ByVal fio As KernFileIO.KernFileIO, ByVal strCSSObj As String, ByVal strCSSFrame As String, ByVal userid As String, ByVal zindex As Integer, ByVal visible As Boolean, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Boolean


        ' Replaces the first "width…px;" declaration with width:100%. For example,
        ' "left:5px;width:120px;height:30px;" becomes "left:5px;width:100%;height:30px;".
        If Me.m_kernel.isjQueryMobileVersion And Me.m_objectwrp.IsFullWidth = 1 Then
            Dim pos2 As Integer

            Dim pos As Integer = strCSSObj.IndexOf("width")
            pos2 = strCSSObj.IndexOf("px;", pos)

            Dim cssleft As String
            cssleft = strCSSObj.Substring(0, pos)

            Dim cssright As String
            cssright = strCSSObj.Substring(pos2 + "px;".Length)

            strCSSObj = cssleft + "width:100%;" + cssright
        End If

        MyBase.ExportCSSObject(fio, strCSSObj, strCSSFrame, userid, zindex, visible, x, y, w, h)

        ' Returns True whatever the base export reports.
        Return True
    End Function

    ''' <summary>
    ''' Prefers the page's WebResLang. If no page object is found, it uses the application language
    ''' up to the first hyphen, so "fr-FR" gives "fr". Callers upper-case the result.
    ''' </summary>
    Public Function GetLanguageCode() As String
        Dim langcode As String
        Dim p As LMHypPageWRP10.CLMPage
        Me.m_kernel.GetObjectFromName(Me.m_kernel.GetPageObjectName, p)

        If Not p Is Nothing Then
            langcode = p.WebResLang
        Else
            Dim applang As String
            Me.m_kernel.GetAppliactionLanguage(applang)
            Dim la() As String = applang.Split("-")
            langcode = la(0)
        End If
        Return langcode
    End Function

    Public Overrides Function ExportHTMLLayoutObjectPre(ByVal fio As KernFileIO.KernFileIO, ByVal strFrameStart As String, ByVal strFrameEnd As String, ByVal alt As String, ByVal userid As String, ByRef tab As Integer) As Boolean

        Dim langcode As String

        Dim param As String = ""
        ' In a full-width mobile layout the div centres the form with an align attribute.
        If Me.m_kernel.isjQueryMobileVersion And Me.m_objectwrp.IsFullWidth = 1 Then
            param = " align='center'"
        End If

        fio.WriteString("<div id='" + userid + "' " + param + ">")

        langcode = Me.GetLanguageCode.ToUpper()

        ' The form opens in a new window and posts to a PayPal path chosen for FR, EN, DE, ES or
        ' NL.
        Select Case langcode
            Case "FR"
                fio.WriteString("   <form target='_blank' action='https://www.paypal.com/fr/cgi-bin/webscr' method='post'>")
            Case "EN"
                fio.WriteString("   <form target='_blank' action='https://www.paypal.com/cgi-bin/webscr' method='post'>")
            Case "DE"
                fio.WriteString("   <form target='_blank' action='https://www.paypal.com/de/cgi-bin/webscr' method='post'>")
            Case "ES"
                fio.WriteString("   <form target='_blank' action='https://www.paypal.com/es/cgi-bin/webscr' method='post'>")
            Case "NL"
                fio.WriteString("   <form target='_blank' action='https://www.paypal.com/nl/cgi-bin/webscr' method='post'>")
        End Select


        ' business is the seller's PayPal email; charset tells PayPal to read the fields as UTF-8.
        fio.WriteString("   <input type='hidden' name='business' value='" + m_email + "'>")
        fio.WriteString("   <input type='hidden' name='charset' value='utf-8'>")

        Dim productnameescape As String
        ' Apostrophes are replaced with &apos; because the value sits inside a single-quoted
        ' attribute.
        productnameescape = m_productname.Replace("'", "&apos;")

        Select Case m_buttype
            Case ButType.BuyNow
                ' Buy Now uses _xclick for a single-item checkout carrying item name, amount and
                ' currency.
                fio.WriteString("   <input type='hidden' name='cmd' value='_xclick'>")
                fio.WriteString("   <input type='hidden' name='display' value='1'>")
                fio.WriteString("   <input type='hidden' name='lc' value=" + langcode + ">")

                fio.WriteString("   <input type='hidden' name='item_name' value='" + productnameescape + "'>")
                fio.WriteString("   <input type='hidden' name='amount' value='" + m_productprice + "'>")
                fio.WriteString("   <input type='hidden' name='currency_code' value='" + m_currencystr + "'>")
                If m_morethanone Then
                    fio.WriteString("   <input type='hidden' name='undefined_quantity' value='1'>")
                End If
                Select Case langcode
                    Case "FR"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/fr_FR/i/btn/btn_buynow_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "EN"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/en_US/i/btn/btn_buynow_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "DE"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/de_DE/i/btn/btn_buynow_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "ES"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/es_ES/i/btn/btn_buynow_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "NL"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/en_US/i/btn/btn_buynow_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                End Select
                ' A 1×1 PayPal pixel image follows each button.
                fio.WriteString("   <img alt='' width='1' height='1' src='https://www.paypal.com/en_US/i/scr/pixel.gif'>")
            Case ButType.AddToCart
                ' Add to Cart uses _cart with add=1 to put the item into the PayPal cart.
                fio.WriteString("   <input type='hidden' name='cmd' value='_cart'>")
                fio.WriteString("   <input type='hidden' name='add' value='1'>")
                fio.WriteString("   <input type='hidden' name='lc' value=" + langcode + ">")

                fio.WriteString("   <input type='hidden' name='item_name' value='" + productnameescape + "'>")
                fio.WriteString("   <input type='hidden' name='amount' value='" + m_productprice + "'>")
                fio.WriteString("   <input type='hidden' name='currency_code' value='" + m_currencystr + "'>")
                Select Case langcode
                    Case "FR"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/fr_FR/i/btn/btn_cart_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "EN"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/en_US/i/btn/btn_cart_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "DE"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/de_DE/i/btn/btn_cart_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "ES"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/es_ES/i/btn/btn_cart_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "NL"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/nl_NL/i/btn/btn_cart_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                End Select
                fio.WriteString("   <img alt='' width='1' height='1' src='https://www.paypal.com/en_US/i/scr/pixel.gif'>")
            Case ButType.ViewCart
                ' View Cart uses _cart with display=1 and sends no item fields.
                fio.WriteString("   <input type='hidden' name='cmd' value='_cart'>")
                fio.WriteString("   <input type='hidden' name='display' value='1'>")
                fio.WriteString("   <input type='hidden' name='lc' value=" + langcode + ">")

                Select Case langcode
                    Case "FR"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/fr_FR/i/btn/btn_viewcart_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "EN"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/en_US/i/btn/btn_viewcart_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "DE"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/de_DE/i/btn/btn_viewcart_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "ES"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/es_ES/i/btn/btn_viewcart_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                    Case "NL"
                        fio.WriteString("   <input type='image' name='submit' src='https://www.paypal.com/nl_NL/i/btn/btn_viewcart_LG.gif' alt='PayPal - The safer, easier way to pay online'>")
                End Select
                fio.WriteString("   <img alt='' width='1' height='1' src='https://www.paypal.com/en_US/i/scr/pixel.gif'>")
        End Select


        fio.WriteString("   </form>")
        fio.WriteString("</div>")

        Return True
    End Function


    Public Overrides Function ExportToDHTML(ByVal fio As KernFileIO.KernFileIO, ByVal userid As String, ByVal strBaseParam As String) As Boolean
        ' Outside mobile mode, the button registers as a plain div in the page's LMObjects script
        ' array; in mobile mode no script is written.
        If Not Me.m_kernel.isjQueryMobileVersion Then
            fio.WriteString("LMObjects[objindex++] = LMDiv(" + strBaseParam + ");")
        End If
        Return True
    End Function


    Public Overrides Function GetPresetName() As String
        Return "Paypal"
    End Function

    Public Overrides Function GetPropertyClass() As Object
        Return Me.m_netcomclass
    End Function

    Public Overrides Sub GetAnchorFlags(ByRef bMove As Boolean, ByRef bForceProportional As Boolean, ByRef bLeft As Boolean, ByRef bTop As Boolean, ByRef bRight As Boolean, ByRef bBottom As Boolean)
        ' The object can be moved but has no forced proportional resizing and no anchoring to any
        ' edge.
        bMove = True
        bForceProportional = False
        bLeft = False
        bTop = False
        bRight = False
        bBottom = False
    End Sub

    Public Overrides Sub CopyFrom(ByVal obj As KernelManageObject.CLMManageObject)
        Dim c As OBJPaypal
        ' The assignment casts obj to OBJPaypal and raises InvalidCastException for any other
        ' type. Only settings are copied; bitmaps and m_currentlang stay as they are on the
        ' target.
        c = obj
        m_buttype = c.m_buttype
        m_email = c.m_email
        m_productname = c.m_productname
        m_productprice = c.m_productprice
        m_morethanone = c.m_morethanone
        m_currency = c.m_currency
        m_currencystr = c.m_currencystr
    End Sub

    Public Overrides Sub GetDefaultWH(ByRef w As Integer, ByRef h As Integer)

        ' The default size is the native size of the current language's button bitmap.
        If m_currentlang <> GetLanguageCode().ToUpper Then
            LoadBitmap()
        End If

        Dim bmp As Bitmap
        Select Case m_buttype
            Case ButType.BuyNow
                bmp = m_bmpBuyNow
            Case ButType.AddToCart
                bmp = m_bmpAddToCart
            Case ButType.ViewCart
                bmp = m_bmpViewCart
        End Select

        w = bmp.Width
        h = bmp.Height
    End Sub

    Public Overrides Function WantLink() As Integer
        Return 0
    End Function


    'Gestion Tab
    Public Overrides Sub ShowTabElement(ByVal tab As System.Windows.Forms.TabPage)
        Dim t As TabPaypal
        ' One TabPaypal is cached per dllname in m_tabelems. Later calls reuse it and rebind it to
        ' this object through Reset instead of building a new tab.
        If (m_tabelems.ContainsKey(m_objectwrp.dllname) = False) Then
            t = New TabPaypal(Me, m_objectwrp)
            t.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            t.ForeColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.WindowText)
            t.Init()
            m_tabelems.Add(m_objectwrp.dllname, t)
        Else
            t = CType(m_tabelems(m_objectwrp.dllname), TabPaypal)
            t.Reset(Me, m_objectwrp)
        End If
        tab.Controls.Add(t)
    End Sub

    Public Overrides Sub SetTabOptions(ByVal tab As Object)
        ' tab is typed Object, so Init and Visible are late-bound calls.
        tab.Init(Me.m_objectwrp, "Paypal")
        tab.Visible = True
    End Sub


    Public Overrides Sub SetTabActions(ByVal tab As Object)
        Dim evsna() As String
        Dim evsda() As String

        ' The wrapper supplies event names and descriptions as parallel arrays for the actions
        ' tab.
        Me.m_objectwrp.GetEventsName(evsna)
        Me.m_objectwrp.GetEventsDescription(evsda)

        tab.Init(Me.m_objectwrp, "", True, True, evsna, evsda)

        tab.Visible = True
    End Sub


    Public Overrides Sub SetTabRollOver(ByVal tab As Object)
        tab.Init(Me.m_objectwrp, "")
        tab.Visible = True
    End Sub

End Class

''' <summary>
''' The property object shown for a PayPal button. Each property below re-exposes a base value
''' read-only, and Browsable(False) keeps it off the property grid.
''' </summary>
Public Class PaypalPropertyClass
    Inherits LMWebCreatorKernelRes10.ClassBasePropertiesObject
    Private m_paypal As OBJPaypal = Nothing

    Sub New(ByVal objet As LMHypKernelWrp10.CLMObject, ByVal manobjet As KernelManageObject.CLMManageObject)
        MyBase.SetObjectBase(objet)
        ' Stores the manager object as OBJPaypal through an implicit narrowing conversion.
        m_paypal = manobjet
    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Link() As LMWebCreatorKernelRes10.CLink
        Get
            Return MyBase.Link
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Maximize() As Boolean
        Get
            Return MyBase.Maximize
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Width() As Integer
        Get
            Return MyBase.Width
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Height() As Integer
        Get
            Return MyBase.Height
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ToolTip() As String
        Get
            Return MyBase.ToolTip
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property RollOver() As String
        Get
            Return MyBase.RollOver
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
            Public ReadOnly Property Event_Action() As String
        Get
            Return MyBase.Event_Action
        End Get
    End Property

End Class
