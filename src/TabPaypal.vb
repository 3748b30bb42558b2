' Edits a payment button object through the tab's controls. Init gets the kernel from the object
' wrapper, builds the price pattern, copies the object's values into the controls and only then
' sets the ready flag that lets the change handlers act. Each handler that changes the object
' first pushes an undo record for the wrapper, then writes the control's value into an OBJPaypal
' field. Text boxes commit on Enter or on losing focus and revert on Escape, and the price is
' filtered to digits and one point both when loaded and when committed.
Option Explicit On

Imports System
Imports System.Windows
Imports System.Windows.Forms
Imports System.Windows.Forms.UserControl
Imports System.Text.RegularExpressions


Public Class TabPaypal

    ''' <summary>
    ''' Wrapper of the edited object; it supplies the kernel and is the target of every undo record
    ''' this tab pushes.
    ''' </summary>
    Public m_objwrp As LMHypKernelWrp10.CLMObject
    Public m_paypal As OBJPaypal
    ''' <summary>
    ''' Stays Nothing until Init calls GetKernel, so handlers that push undo records must not run
    ''' earlier.
    ''' </summary>
    Public m_kernel As LMHypKernelWrp10.CLMKernel

    Public lang As String
    Public slang As String

    ''' <summary>
    ''' False while controls are being filled, so the SelectedIndexChanged and CheckedChanged events
    ''' raised by setting values in code push no undo record and write nothing back.
    ''' </summary>
    Private m_blnInitDone As Boolean

    Private DoubleRegexValidation As Regex

    ''' <summary>
    ''' Only stores the two objects; Init must be called before the tab is used.
    ''' </summary>
    Public Sub New(ByVal objmanage As OBJPaypal, ByVal obj As LMHypKernelWrp10.CLMObject)
        InitializeComponent()

        m_paypal = objmanage

        m_objwrp = obj
    End Sub

    Public Sub Init()
        m_objwrp.GetKernel(m_kernel)

        ' A price is digits with at most one point, or nothing: what filterPriceString leaves
        ' unchanged.
        DoubleRegexValidation = New Regex("^[0-9]*\.?[0-9]*\z")

        ' Needs both the kernel and the regex built above, since filling may validate the price.
        FillPaypalTab()

        ' Set last so every control change made during filling is ignored by the guarded handlers.
        m_blnInitDone = True
    End Sub

    Public Sub Reset(ByVal objmanage As OBJPaypal, ByVal obj As LMHypKernelWrp10.CLMObject)


        ' Cleared first so that refilling the controls for the new object records no undo steps.
        m_blnInitDone = False

        m_paypal = objmanage

        m_objwrp = obj

        Init()

    End Sub

    ''' <summary>
    ''' Keeps every digit and only the first point, dropping all other characters, and returns the
    ''' result through the ByRef argument.
    ''' </summary>
    Private Sub filterPriceString(ByRef priceString As String)
        Dim resultStr As String
        Dim foundInt As Integer
        Dim foundPoint As Boolean

        resultStr = ""
        foundInt = -1
        foundPoint = False

        ' For example "12,5.3.0" becomes "125.30": the comma and the second point are dropped.
        For Each chr As Char In priceString.ToCharArray()
            If Int32.TryParse(chr, foundInt) = True Then
                resultStr = resultStr & chr
            ElseIf chr = "." AndAlso foundPoint = False Then
                resultStr = resultStr & chr
                foundPoint = True
            End If
        Next

        priceString = resultStr
    End Sub

    Private Sub FillPaypalTab()

        ' Any type other than buy now or add to cart shows as the third choice with the product
        ' fields disabled; only buy now allows buying more than one.
        Select Case m_paypal.m_buttype
            Case OBJPaypal.ButType.BuyNow
                PanelProduct.Enabled = True
                ComboButType.SelectedIndex = 0
                CheckMoreThanOne.Enabled = True
            Case OBJPaypal.ButType.AddToCart
                PanelProduct.Enabled = True
                ComboButType.SelectedIndex = 1
                CheckMoreThanOne.Enabled = False
            Case Else
                PanelProduct.Enabled = False
                ComboButType.SelectedIndex = 2
                CheckMoreThanOne.Enabled = False
        End Select
        TextEmail.Text = m_paypal.m_email
        TextProductName.Text = m_paypal.m_productname
        TextProductPrice.Text = m_paypal.m_productprice

        ' Items are matched by a three-letter code in brackets; if none matches, the current
        ' selection is left as it is.
        For curIndex As Integer = 0 To ComboCurrency.Items.Count - 1
            Dim strCur As String
            strCur = ComboCurrency.Items(curIndex).ToString()
            If strCur.IndexOf("(" + m_paypal.m_currencystr + ")") >= 0 Then
                ComboCurrency.SelectedIndex = curIndex
                Exit For
            End If
        Next

        If TextProductPrice.Text <> "" Then
            If DoubleRegexValidation.Match(TextProductPrice.Text).Success = False Then
                ' Passing the Text property ByRef makes VB write the filtered string back into the
                ' box.
                filterPriceString(TextProductPrice.Text)
                ' The corrected price is stored in the object directly, without an undo record.
                m_paypal.m_productprice = TextProductPrice.Text
            End If
        End If

        CheckMoreThanOne.Checked = m_paypal.m_morethanone

    End Sub

    Private Sub ComboButType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
            ComboButType.SelectedIndexChanged
        ' Se non e1 attivata non fare niente
        If m_blnInitDone = False Then Exit Sub

        ' Recorded before the type changes so undo restores the previous type.
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        Select Case ComboButType.SelectedIndex
            Case 0
                m_paypal.m_buttype = OBJPaypal.ButType.BuyNow
                PanelProduct.Enabled = True
                CheckMoreThanOne.Enabled = True
            Case 1
                m_paypal.m_buttype = OBJPaypal.ButType.AddToCart
                PanelProduct.Enabled = True
                CheckMoreThanOne.Enabled = False
            Case 2
                'E la nuova
                m_paypal.m_buttype = OBJPaypal.ButType.ViewCart
                PanelProduct.Enabled = False
                CheckMoreThanOne.Enabled = False
        End Select
        ' Called after each type selection handled above.
        m_paypal.UpdateSize()
    End Sub

    Private Sub TextEmail_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _
            TextEmail.KeyUp
        ' Enter commits the same way as leaving the box.
        If (e.KeyCode = Keys.Enter) Then
            TextEmail_LostFocus(Nothing, Nothing)
        End If
        If (e.KeyCode = Keys.Escape) Then
            ' Escape discards the edit by reloading the stored value and putting the caret at the
            ' end.
            TextEmail.Text = m_paypal.m_email
            TextEmail.SelectionStart = TextEmail.Text.Length
        End If
    End Sub

    Private Sub TextEmail_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _
TextEmail.LostFocus

        Try


            ' No undo record is pushed when the text matches the stored value, so leaving an
            ' unedited box changes nothing; exceptions here are discarded.
            If m_paypal.m_email = TextEmail.Text Then Exit Sub
            m_kernel.PushUndoModifyObject(m_objwrp, False)
            m_paypal.m_email = TextEmail.Text
        Catch
            ' Nop
        End Try
    End Sub

    Private Sub TextProductName_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _
            TextProductName.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            TextProductName_LostFocus(Nothing, Nothing)
        End If
        If (e.KeyCode = Keys.Escape) Then
            TextProductName.Text = m_paypal.m_productname
            TextProductName.SelectionStart = TextProductName.Text.Length
        End If
    End Sub

    Private Sub TextProductName_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _
TextProductName.LostFocus
        Try


            If m_paypal.m_productname = TextProductName.Text Then Exit Sub
            m_kernel.PushUndoModifyObject(m_objwrp, False)
            m_paypal.m_productname = TextProductName.Text
        Catch
            ' Nop
        End Try
    End Sub

    Private Sub TextProductPrice_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _
            TextProductPrice.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            TextProductPrice_LostFocus(Nothing, Nothing)
        End If
        If (e.KeyCode = Keys.Escape) Then
            TextProductPrice.Text = m_paypal.m_productprice
            TextProductPrice.SelectionStart = TextProductPrice.Text.Length
        End If
    End Sub


    Private Sub TextProductPrice_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _
TextProductPrice.LostFocus
        Try
            ' An empty price is kept as is; any other text that fails the pattern is filtered
            ' before the comparison below.
            If TextProductPrice.Text <> "" Then
                If DoubleRegexValidation.Match(TextProductPrice.Text).Success = False Then
                    filterPriceString(TextProductPrice.Text)
                End If
            End If

            ' Comparing after filtering means a typo that filters back to the stored price records
            ' no undo step.
            If m_paypal.m_productprice = TextProductPrice.Text Then Exit Sub
            m_kernel.PushUndoModifyObject(m_objwrp, False)
            m_paypal.m_productprice = TextProductPrice.Text
        Catch
            ' Nop
        End Try
    End Sub


    Private Sub ComboCurrency_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        ComboCurrency.SelectedIndexChanged
        ' Se non e1 attivata non fare niente
        If m_blnInitDone = False Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        Dim strCurrency As String
        strCurrency = ComboCurrency.Items(ComboCurrency.SelectedIndex).ToString()

        Dim intFound As Integer

        ' The three characters after the first "(" are taken as the code, so "Euro (EUR)" gives
        ' "EUR"; text with no bracket falls back to "EUR".
        intFound = strCurrency.IndexOf("(")
        If intFound >= 0 Then

            strCurrency = strCurrency.Substring((intFound + 1), 3)
            m_paypal.m_currencystr = strCurrency
        Else
            m_paypal.m_currencystr = "EUR"
        End If

    End Sub

    Private Sub CheckMoreThanOne_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        CheckMoreThanOne.CheckedChanged
        If m_blnInitDone = False Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)

        ' Stored directly, with the undo record pushed just before.
        m_paypal.m_morethanone = CheckMoreThanOne.Checked
    End Sub
End Class
