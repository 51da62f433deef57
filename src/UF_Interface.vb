''' <summary>
''' The framework's window look: a borderless form gets a title strip with its title, a close
''' button (and on the main window the menu of the side windows) and can be dragged by it. Each
''' form shows one panel at a time in the content area below the strip.
''' </summary>
Module UF_Interface

    Private Const TitleStripName As String = "UF_TitleStrip"
    Private Const TitleStripHeight As Integer = 34
    Private dragFrom As Point

    Public Sub UF_apply_default_interface(ByVal someForm As Form, Optional ByVal floatType As FloatType = FloatType.Message, Optional ByVal title As String = "",
                                          Optional ByVal showMinimize As Boolean = False, Optional ByVal showClose As Boolean = True, Optional ByVal movable As Boolean = True,
                                          Optional ByVal stripImage As Image = Nothing, Optional ByVal firstPanel As Panel = Nothing, Optional ByVal effect As Integer = 0)
        someForm.FormBorderStyle = FormBorderStyle.None
        someForm.Text = title

        Dim strip As New Panel With {.Name = TitleStripName, .Dock = DockStyle.Top, .Height = TitleStripHeight,
            .BackColor = UFramework_Variable_ColorButtonBackground, .BackgroundImage = stripImage}
        Dim caption As New Label With {.Text = title, .AutoSize = True, .Location = New Point(10, 9),
            .ForeColor = UFramework_Variable_ColorButtonText, .BackColor = Color.Transparent, .Font = New Font(someForm.Font.FontFamily, 10, FontStyle.Bold)}
        strip.Controls.Add(caption)

        If floatType = FloatType.Main Then
            Dim menu As New ContextMenuStrip()
            For Each item As String() In {({"M001", "protocol1"}), ({"M002", "protocol8"}), ({"M003", "protocol9"}), ({"M004", "protocol10"}), ({"M005", "protocol5"}), ({"M006", "protocol7"})}
                Dim protocol As String = item(1)
                menu.Items.Add(getTranslation(item(0)), Nothing, Sub() Process.Start(Application.ExecutablePath, protocol))
            Next
            Dim menuButton As Label = AddStripButton(strip, "≡", Nothing)
            AddHandler menuButton.Click, Sub() menu.Show(menuButton, New Point(0, menuButton.Height))
        End If
        ' Docked right in this order, close stands at the right edge.
        If showMinimize Then AddStripButton(strip, "_", Sub() someForm.WindowState = FormWindowState.Minimized)
        If showClose Then AddStripButton(strip, "X", Sub() someForm.Close())

        If movable Then
            For Each grip As Control In {strip, caption}
                AddHandler grip.MouseDown, Sub(sender, e) dragFrom = e.Location
                AddHandler grip.MouseMove, Sub(sender, e)
                                               If e.Button = MouseButtons.Left Then someForm.Location += New Size(e.X - dragFrom.X, e.Y - dragFrom.Y)
                                           End Sub
            Next
        End If

        someForm.Controls.Add(strip)
        strip.BringToFront()
        If firstPanel IsNot Nothing Then panelZShow(firstPanel, someForm, effect)
    End Sub

    Private Function AddStripButton(ByVal strip As Panel, ByVal text As String, ByVal action As Action) As Label
        Dim button As New Label With {.Text = text, .Dock = DockStyle.Right, .Width = TitleStripHeight, .TextAlign = ContentAlignment.MiddleCenter,
            .ForeColor = UFramework_Variable_ColorButtonText, .Cursor = Cursors.Hand, .Font = New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold)}
        If action IsNot Nothing Then AddHandler button.Click, Sub() action()
        strip.Controls.Add(button)
        Return button
    End Function

    ''' <summary>
    ''' Shows panel in the content area under the title strip and sizes the form to it. effect 0
    ''' shows it at once.
    ''' </summary>
    Public Sub panelZShow(ByVal panel As Panel, ByVal someForm As Form, ByVal effect As Integer)
        Dim top As Integer = 0
        If someForm.Controls.ContainsKey(TitleStripName) Then top = someForm.Controls(TitleStripName).Height
        panel.Location = New Point(0, top)
        someForm.ClientSize = New Size(panel.Width, top + panel.Height)
        panel.Visible = True
        panel.BringToFront()
    End Sub

    Public Sub panelZHide(ByVal panel As Panel, ByVal someForm As Form)
        panel.Visible = False
    End Sub

End Module
