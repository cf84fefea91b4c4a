''' <summary>
''' Lets the user pick a print template from four tabbed groups (A4, A5, 58mm and 72mm), showing a
''' preview image and recording the choice as a text key in strSelectedDocType. Clicking a tab label
''' turns the other three labels grey, styles the clicked one teal with an underlined font, hides
''' the other panels and shows that tab's panel. Clicking a template link inside a panel sets the
''' key and swaps the preview. Each tab switch builds a fresh font pair and hands it to
''' KeepTabFonts, which disposes the pair from the previous switch. OK, Select, Cancel and Escape
''' all just close the form, leaving the key as last set.
''' </summary>
Public Class PrintTemplateForm

    ''' <summary>
    ''' Stays empty until a template link is clicked. The load path shows the A4 Trend 1 preview
    ''' without setting it, so a user who closes straight away leaves it empty, and closing by
    ''' Cancel or Escape does not clear an earlier choice.
    ''' </summary>
    Friend strSelectedDocType As String = String.Empty

    ''' <summary>
    ''' Together with tabFontRegular, this holds the font pair made by the latest tab switch, kept
    ''' only so the next switch can dispose it; both are Nothing until the first call to
    ''' KeepTabFonts.
    ''' </summary>
    Private tabFontBold As System.Drawing.Font
    Private tabFontRegular As System.Drawing.Font

    ''' <summary>
    ''' Disposes the tab fonts made by the previous call and keeps the new pair in their place.
    ''' </summary>
    Private Sub KeepTabFonts(bold As System.Drawing.Font, regular As System.Drawing.Font)
        ' Every tab click handler gives the new fonts to all four labels before calling here, so
        ' no label still uses the pair being disposed. The load path calls it while both fields
        ' are still Nothing, so nothing is disposed then.
        If tabFontBold IsNot Nothing Then tabFontBold.Dispose()
        If tabFontRegular IsNot Nothing Then tabFontRegular.Dispose()
        tabFontBold = bold
        tabFontRegular = regular
    End Sub

    Private Sub PrintTemplateForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load only sets the default look; it does not set strSelectedDocType.
        SelectDefaultTab()
    End Sub

    ''' <summary>
    ''' Puts the form in its A4 state: it greys the three other labels, leaves A4TabLabel with its
    ''' designer colour and font, shows A4Panel and previews A4 Trend 1. It does not hide the other
    ''' panels, so their visibility stays as the designer set it.
    ''' </summary>
    Private Sub SelectDefaultTab()
        Dim tmpfont As System.Drawing.Font
        tmpfont = Me.A4TabLabel.Font

        ' Both fonts copy the family and size of A4TabLabel's current font and change only the
        ' style; despite the names, tmpFontBold is underlined and tmpFontUnderline is regular. For
        ' example, a 9pt label font gives a 9pt underlined and a 9pt regular font.
        Dim tmpFontBold As New System.Drawing.Font(tmpfont, FontStyle.Underline)
        Dim tmpFontUnderline As New System.Drawing.Font(tmpfont, FontStyle.Regular)

        A5TabLabel.ForeColor = Color.Gray
        A5TabLabel.Font = tmpFontUnderline
        Thermal72TabLabel.ForeColor = Color.Gray
        Thermal72TabLabel.Font = tmpFontUnderline
        Thermal58TabLabel.ForeColor = Color.Gray
        Thermal58TabLabel.Font = tmpFontUnderline
        KeepTabFonts(tmpFontBold, tmpFontUnderline)

        A4Panel.Height = 350
        A4Panel.Visible = True

        TemplatePreview.Image = ImageResources.IconA4Trend1New
    End Sub

    ''' <summary>
    ''' Switches to the A4 tab but does not change the preview or the key, so the preview can still
    ''' show a template from another tab until a link in this panel is clicked.
    ''' </summary>
    Private Sub btnLinkA4_Click(sender As Object, e As EventArgs) Handles A4TabLabel.Click
        Dim tmpfont As System.Drawing.Font
        ' After the first switch A4TabLabel.Font is itself one of the kept pair. The new fonts are
        ' built from it before KeepTabFonts disposes it, so this order must stay.
        tmpfont = Me.A4TabLabel.Font

        Dim tmpFontBold As New System.Drawing.Font(tmpfont, FontStyle.Underline)
        Dim tmpFontUnderline As New System.Drawing.Font(tmpfont, FontStyle.Regular)

        A5TabLabel.ForeColor = Color.Gray
        A5TabLabel.Font = tmpFontUnderline
        Thermal72TabLabel.ForeColor = Color.Gray
        Thermal72TabLabel.Font = tmpFontUnderline
        Thermal58TabLabel.ForeColor = Color.Gray
        Thermal58TabLabel.Font = tmpFontUnderline

        A4TabLabel.ForeColor = Color.Teal
        A4TabLabel.Font = tmpFontBold
        ' Called only after all four labels hold the new fonts, so the old pair is no longer in
        ' use when it is disposed.
        KeepTabFonts(tmpFontBold, tmpFontUnderline)

        Thermal58Panel.Visible = False
        Thermal72Panel.Visible = False
        A5Panel.Visible = False

        ' A4Panel keeps its designer location; unlike the other three panels it is not moved to
        ' (16, 42) when shown.
        A4Panel.Height = 350
        A4Panel.Visible = True
    End Sub

    Private Sub btnLinkA5_Click(sender As Object, e As EventArgs) Handles A5TabLabel.Click
        Dim tmpfont As System.Drawing.Font
        ' Every tab handler builds its fonts from A4TabLabel's font, not from the clicked label's,
        ' so all four labels share one family and size.
        tmpfont = Me.A4TabLabel.Font

        Dim tmpFontBold As New System.Drawing.Font(tmpfont, FontStyle.Underline)
        Dim tmpFontUnderline As New System.Drawing.Font(tmpfont, FontStyle.Regular)

        A4TabLabel.ForeColor = Color.Gray
        A4TabLabel.Font = tmpFontUnderline
        Thermal72TabLabel.ForeColor = Color.Gray
        Thermal72TabLabel.Font = tmpFontUnderline
        Thermal58TabLabel.ForeColor = Color.Gray
        Thermal58TabLabel.Font = tmpFontUnderline

        A5TabLabel.ForeColor = Color.Teal
        A5TabLabel.Font = tmpFontBold
        KeepTabFonts(tmpFontBold, tmpFontUnderline)

        Thermal58Panel.Visible = False
        Thermal72Panel.Visible = False
        A4Panel.Visible = False

        ' The A5, 58mm and 72mm panels are moved to (16, 42) with height 350 each time they are
        ' shown, so they take the same spot whatever their designer position.
        A5Panel.Location = New Point(16, 42)
        A5Panel.Height = 350
        A5Panel.Visible = True
    End Sub

    Private Sub btnLink58_Click(sender As Object, e As EventArgs) Handles Thermal58TabLabel.Click
        Dim tmpfont As System.Drawing.Font
        ' Same pattern as the A5 handler, with the 58mm label and panel as the active pair.
        tmpfont = Me.A4TabLabel.Font

        Dim tmpFontBold As New System.Drawing.Font(tmpfont, FontStyle.Underline)
        Dim tmpFontUnderline As New System.Drawing.Font(tmpfont, FontStyle.Regular)

        A4TabLabel.ForeColor = Color.Gray
        A4TabLabel.Font = tmpFontUnderline
        Thermal72TabLabel.ForeColor = Color.Gray
        Thermal72TabLabel.Font = tmpFontUnderline
        A5TabLabel.ForeColor = Color.Gray
        A5TabLabel.Font = tmpFontUnderline


        Thermal58TabLabel.ForeColor = Color.Teal
        Thermal58TabLabel.Font = tmpFontBold
        KeepTabFonts(tmpFontBold, tmpFontUnderline)

        A5Panel.Visible = False
        Thermal72Panel.Visible = False
        A4Panel.Visible = False

        Thermal58Panel.Location = New Point(16, 42)
        Thermal58Panel.Height = 350
        Thermal58Panel.Visible = True
    End Sub

    Private Sub btnLink72_Click(sender As Object, e As EventArgs) Handles Thermal72TabLabel.Click
        Dim tmpfont As System.Drawing.Font
        ' Same pattern again, with the 72mm label and panel as the active pair.
        tmpfont = Me.A4TabLabel.Font

        Dim tmpFontBold As New System.Drawing.Font(tmpfont, FontStyle.Underline)
        Dim tmpFontUnderline As New System.Drawing.Font(tmpfont, FontStyle.Regular)

        A4TabLabel.ForeColor = Color.Gray
        A4TabLabel.Font = tmpFontUnderline
        Thermal58TabLabel.ForeColor = Color.Gray
        Thermal58TabLabel.Font = tmpFontUnderline
        A5TabLabel.ForeColor = Color.Gray
        A5TabLabel.Font = tmpFontUnderline


        Thermal72TabLabel.ForeColor = Color.Teal
        Thermal72TabLabel.Font = tmpFontBold
        KeepTabFonts(tmpFontBold, tmpFontUnderline)

        A5Panel.Visible = False
        Thermal58Panel.Visible = False
        A4Panel.Visible = False

        Thermal72Panel.Location = New Point(16, 42)
        Thermal72Panel.Height = 350
        Thermal72Panel.Visible = True
    End Sub

    '' A4 printing templates
    Private Sub linka4pro11_click(sender As Object, e As EventArgs) Handles A4Pro1Link.Click
        ' Each template link sets the key and the preview image as a pair by hand. The key is the
        ' only record of the choice that this form keeps, so editing a string here changes what is
        ' recorded.
        strSelectedDocType = "A4 Pro 1"

        TemplatePreview.Image = ImageResources.IconA4Pro1
    End Sub

    Private Sub linka4trend1_click(sender As Object, e As EventArgs) Handles A4Trend1Link.Click
        ' A4 Trend 1 shows the same image as the load path, so picking it first changes only the
        ' key.
        strSelectedDocType = "A4 Trend 1"

        TemplatePreview.Image = ImageResources.IconA4Trend1New
    End Sub

    Private Sub linka4trend2_click(sender As Object, e As EventArgs) Handles A4Trend2Link.Click
        strSelectedDocType = "A4 Trend 2"

        TemplatePreview.Image = ImageResources.IconA4Trend2
    End Sub

    Private Sub linka4trend3_click(sender As Object, e As EventArgs) Handles A4Trend3Link.Click
        strSelectedDocType = "A4 Trend 3"


        TemplatePreview.Image = ImageResources.IconA4Trend3
    End Sub

    Private Sub linka4trend4_click(sender As Object, e As EventArgs) Handles A4Trend4Link.Click
        strSelectedDocType = "A4 Trend 4"


        TemplatePreview.Image = ImageResources.IconA4Trend4
    End Sub

    Private Sub linka4trend5_click(sender As Object, e As EventArgs) Handles A4Trend5Link.Click
        strSelectedDocType = "A4 Trend 5"

        TemplatePreview.Image = ImageResources.IconA4Trend5
    End Sub

    Private Sub linka4trend6_click(sender As Object, e As EventArgs) Handles A4Trend6Link.Click
        strSelectedDocType = "A4 Trend 6"


        TemplatePreview.Image = ImageResources.IconA4Trend6
    End Sub


    Private Sub linka4classic1_click(sender As Object, e As EventArgs) Handles A4Classic1Link.Click
        ' The three A4 Classic links follow the same pattern, with keys beginning "A4 Classic".
        strSelectedDocType = "A4 Classic 1"

        TemplatePreview.Image = ImageResources.IconA4Classic1

    End Sub

    Private Sub linka4classic2_click(sender As Object, e As EventArgs) Handles A4Classic2Link.Click
        strSelectedDocType = "A4 Classic 2"

        TemplatePreview.Image = ImageResources.IconA4Classic2

    End Sub

    Private Sub linka4classic3_click(sender As Object, e As EventArgs) Handles A4Classic3Link.Click
        strSelectedDocType = "A4 Classic 3"

        TemplatePreview.Image = ImageResources.IconA4Classic3

    End Sub


    '' A5 template
    Private Sub linka5classic1_click(sender As Object, e As EventArgs) Handles A5Classic1Link.Click
        ' A5 links set keys beginning "A5"; they only take effect once the A5 tab has made A5Panel
        ' visible.
        strSelectedDocType = "A5 Classic 1"

        TemplatePreview.Image = ImageResources.IconA5Classic1
    End Sub

    Private Sub linka5classic2_click(sender As Object, e As EventArgs) Handles A5Classic2Link.Click
        strSelectedDocType = "A5 Classic 2"

        TemplatePreview.Image = ImageResources.IconA5Classic2
    End Sub

    Private Sub linka5classic3_click(sender As Object, e As EventArgs) Handles A5Classic3Link.Click
        strSelectedDocType = "A5 Classic 3"

        TemplatePreview.Image = ImageResources.IconA5Classic3
    End Sub

    Private Sub linka5classic4_click(sender As Object, e As EventArgs) Handles A5Classic4Link.Click
        strSelectedDocType = "A5 Classic 4"

        ' Uses the image with the New suffix, as A4 Trend 1 does; a new template needs both a key
        ' and its matching image set here.
        TemplatePreview.Image = ImageResources.IconA5Classic4New
    End Sub

    '' 58mmm click event
    Private Sub link58classic1_click(sender As Object, e As EventArgs) Handles Thermal58Classic1Link.Click
        ' The 58mm links set keys beginning "58mm", in Classic and Trend variants.
        strSelectedDocType = "58mm Classic 1"

        TemplatePreview.Image = ImageResources.Icon58mmClassic1
    End Sub

    Private Sub link58classic2_click(sender As Object, e As EventArgs) Handles Thermal58Classic2Link.Click
        strSelectedDocType = "58mm Classic 2"

        TemplatePreview.Image = ImageResources.Icon58mmClassic2
    End Sub

    '' 58mmm click event
    Private Sub link58trend1_click(sender As Object, e As EventArgs) Handles Thermal58Trend1Link.Click
        strSelectedDocType = "58mm Trend 1"

        TemplatePreview.Image = ImageResources.Icon58mmTrend1
    End Sub

    Private Sub link58trend2_click(sender As Object, e As EventArgs) Handles Thermal58Trend2Link.Click
        strSelectedDocType = "58mm Trend 2"

        TemplatePreview.Image = ImageResources.Icon58mmTrend2
    End Sub

    Private Sub link72classic1_click(sender As Object, e As EventArgs) Handles Thermal72Classic1Link.Click
        ' The 72mm links, six Classic and six Trend, set keys beginning "72mm".
        strSelectedDocType = "72mm Classic 1"

        TemplatePreview.Image = ImageResources.Icon72mmClassic1
    End Sub

    Private Sub link72classic2_click(sender As Object, e As EventArgs) Handles Thermal72Classic2Link.Click
        strSelectedDocType = "72mm Classic 2"

        TemplatePreview.Image = ImageResources.Icon72mmClassic2
    End Sub

    Private Sub link72classic3_click(sender As Object, e As EventArgs) Handles Thermal72Classic3Link.Click
        strSelectedDocType = "72mm Classic 3"

        TemplatePreview.Image = ImageResources.Icon72mmClassic3
    End Sub

    Private Sub link72classic4_click(sender As Object, e As EventArgs) Handles Thermal72Classic4Link.Click
        strSelectedDocType = "72mm Classic 4"

        TemplatePreview.Image = ImageResources.Icon72mmClassic4
    End Sub

    Private Sub link72classic5_click(sender As Object, e As EventArgs) Handles Thermal72Classic5Link.Click
        strSelectedDocType = "72mm Classic 5"

        TemplatePreview.Image = ImageResources.Icon72mmClassic5
    End Sub

    Private Sub link72classic6_click(sender As Object, e As EventArgs) Handles Thermal72Classic6Link.Click
        strSelectedDocType = "72mm Classic 6"

        TemplatePreview.Image = ImageResources.Icon72mmClassic6
    End Sub

    Private Sub link72trend1_click(sender As Object, e As EventArgs) Handles Thermal72Trend1Link.Click
        strSelectedDocType = "72mm Trend 1"

        TemplatePreview.Image = ImageResources.Icon72mmTrend1
    End Sub

    Private Sub link72trend2_click(sender As Object, e As EventArgs) Handles Thermal72Trend2Link.Click
        strSelectedDocType = "72mm Trend 2"

        TemplatePreview.Image = ImageResources.Icon72mmTrend2
    End Sub

    Private Sub link72trend3_click(sender As Object, e As EventArgs) Handles Thermal72Trend3Link.Click
        strSelectedDocType = "72mm Trend 3"

        TemplatePreview.Image = ImageResources.Icon72mmTrend3
    End Sub

    Private Sub link72trend4_click(sender As Object, e As EventArgs) Handles Thermal72Trend4Link.Click
        strSelectedDocType = "72mm Trend 4"

        TemplatePreview.Image = ImageResources.Icon72mmTrend4
    End Sub

    Private Sub link72trend5_click(sender As Object, e As EventArgs) Handles Thermal72Trend5Link.Click
        strSelectedDocType = "72mm Trend 5"

        TemplatePreview.Image = ImageResources.Icon72mmTrend5
    End Sub

    Private Sub link72trend6_click(sender As Object, e As EventArgs) Handles Thermal72Trend6Link.Click
        strSelectedDocType = "72mm Trend 6"

        TemplatePreview.Image = ImageResources.Icon72mmTrend6
    End Sub

    ''' <summary>
    ''' Unlike the links above, this handler and the Style handlers after it have no Handles clause,
    ''' so nothing in this class attaches them to a control. When run, they set a Style key and
    ''' close the form at once without changing the preview.
    ''' </summary>
    Private Sub linkA4style2_click(sender As Object, e As EventArgs)
        strSelectedDocType = "A4 Style 2"

        ' PerformClick raises OkButton's Click, which runs btnOK_Click and closes the form. The
        ' key is set first so it is already in place when the form closes.
        OkButton.PerformClick()
    End Sub

    Private Sub linkA4style3_click(sender As Object, e As EventArgs)
        strSelectedDocType = "A4 Style 3"

        OkButton.PerformClick()
    End Sub

    Private Sub linkA5style1_click(sender As Object, e As EventArgs)
        strSelectedDocType = "A5 Style 1"

        OkButton.PerformClick()
    End Sub


    Private Sub LinkTSP1_click(sender As Object, e As EventArgs)
        strSelectedDocType = "58mm Style 1"

        OkButton.PerformClick()
    End Sub

    Private Sub LinkTCTH_click(sender As Object, e As EventArgs)
        strSelectedDocType = "72mm Style 1"

        OkButton.PerformClick()
    End Sub

    Private Sub LinkTCTH_click2(sender As Object, e As EventArgs)
        ' LinkTCTH_click2 and LinkTCTH_click3 differ from LinkTCTH_click only in the key they set.
        strSelectedDocType = "72mm Style 2"

        OkButton.PerformClick()
    End Sub

    Private Sub LinkTCTH_click3(sender As Object, e As EventArgs)
        strSelectedDocType = "72mm Style 3"

        OkButton.PerformClick()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' Only closes the form; it does not check that strSelectedDocType is non-empty, so OK can
        ' close with no template chosen.
        Me.Close()
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' Closes the form just as OK does and leaves strSelectedDocType untouched, so the key
        ' alone does not show which button closed the form.
        Me.Close()
    End Sub

    Private Sub PrintTemplateForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' A form's KeyDown sees keys pressed while a child control has focus only if KeyPreview is
        ' on. Setting Handled stops further handling of the Escape key.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub btnselect_Click(sender As Object, e As EventArgs) Handles SelectButton.Click
        ' Routes through OkButton so that Select and OK share one close path.
        OkButton.PerformClick()
    End Sub
End Class
