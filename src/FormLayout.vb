''' <summary>
''' The plain layout of the windows whose designer layout is missing: pages of controls one under
''' another, rows of controls side by side, and a box or list after a label with its caption.
''' </summary>
Friend Module FormLayout

    ''' <summary>
    ''' Puts the controls one under another. A page that fills its parent scrolls; a smaller
    ''' container grows to hold them.
    ''' </summary>
    Friend Sub LayoutColumn(ByVal container As Control, ByVal ParamArray items() As Control)
        Dim column As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .WrapContents = False}
        If container.Dock = DockStyle.Fill Then
            column.Dock = DockStyle.Fill
            column.AutoScroll = True
        Else
            column.AutoSize = True
            column.AutoSizeMode = AutoSizeMode.GrowAndShrink
            container.AutoSize = True
            If TypeOf container Is Panel Then DirectCast(container, Panel).AutoSizeMode = AutoSizeMode.GrowAndShrink
            If TypeOf container Is GroupBox Then DirectCast(container, GroupBox).AutoSizeMode = AutoSizeMode.GrowAndShrink
        End If
        PlaceControls(column, items)
        container.Controls.Add(column)
    End Sub

    ''' <summary>A line of controls across the top of the container.</summary>
    Friend Sub LayoutBar(ByVal container As Control, ByVal ParamArray items() As Control)
        Dim line As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        PlaceControls(line, items)
        container.Controls.Add(line)
    End Sub

    ''' <summary>The controls side by side.</summary>
    Friend Function LayoutRow(ByVal ParamArray items() As Control) As FlowLayoutPanel
        Dim line As New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .WrapContents = False}
        PlaceControls(line, items)
        Return line
    End Function

    ''' <summary>A box or list after a label with the words of its name (NameWords), with the controls that go with it.</summary>
    Friend Function LayoutField(ByVal input As Control, ByVal ParamArray extras() As Control) As FlowLayoutPanel
        Return LayoutField(NameWords(input.Name), input, extras)
    End Function

    ''' <summary>A box or list after a label with the caption that the code tells for it.</summary>
    Friend Function LayoutField(ByVal words As String, ByVal input As Control, ByVal ParamArray extras() As Control) As FlowLayoutPanel
        input.Width = Math.Max(input.Width, 220)
        Dim line As FlowLayoutPanel = LayoutRow(New Control() {input}.Concat(extras).ToArray())
        Dim caption As New Label With {.Text = words, .Width = 260}
        line.Controls.Add(caption)
        line.Controls.SetChildIndex(caption, 0)
        Return line
    End Function

    ''' <summary>
    ''' The caption of a control whose code tells nothing better: the words of its name without its kind, the first
    ''' capitalised ("QuickBillingCheckButton" gives "Quick billing", "CmbGeneralUom" gives "General uom").
    ''' </summary>
    Friend Function NameWords(ByVal name As String) As String
        Dim words = Text.RegularExpressions.Regex.Matches(name, "[A-Z]?[a-z]+|[A-Z0-9]+(?![a-z])").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Value).ToList()
        If words.Count > 1 AndAlso KindPrefixes.Contains(words(0)) Then words.RemoveAt(0)
        Do While words.Count > 1 AndAlso (KindWords.Contains(words.Last()) OrElse IsNumeric(words.Last()))
            words.RemoveAt(words.Count - 1)
        Loop
        Dim joined = String.Join(" ", words.Select(Function(w) If(w.Length > 1 AndAlso w = w.ToUpper(), w, w.ToLower())))
        Return Char.ToUpper(joined(0)) & joined.Substring(1)
    End Function

    Private ReadOnly KindPrefixes As String() = {"Img", "Cmb", "Chk", "Txt", "Lbl", "Lnk", "Link", "Btn"}
    Private ReadOnly KindWords As String() = {"Combo", "Box", "Text", "Rich", "Button", "Check", "Label", "Link", "Radio",
        "Picker", "Look", "Up", "Editor"}

    Private Sub PlaceControls(ByVal parent As Control, ByVal items() As Control)
        For Each item As Control In items
            If TypeOf item Is Label OrElse TypeOf item Is ButtonBase Then item.AutoSize = True
            parent.Controls.Add(item)
        Next
    End Sub

End Module
