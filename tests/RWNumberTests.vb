''' <summary>
''' Tests RWNumber through TestNumber, which feeds it input the way Windows Forms does: window
''' messages go to WndProc through Send, keys go to OnKeyDown through Key, and typed text arrives
''' one character at a time. Each test shows the control on a form, often beside a button so focus
''' can leave it, then checks Text, Value, selection, colour or clipboard after each input.
''' Context-menu tests open the menu inside Drive, so a menu loop that never returns ends after 15
''' seconds and fails the test. The XPropValue test assigns an RWProperty directly, through the same
''' setter the editor runs on OK.
''' </summary>
Public Class RWNumberTests
    Private Const WM_ENABLE As Integer = &HA
    Private Const WM_CONTEXTMENU As Integer = &H7B
    Private Const WM_LBUTTONUP As Integer = &H202
    Private Const WM_MOUSELEAVE As Integer = &H2A3

    ''' <summary>A shown RWNumber with the given Format and Value, focused.</summary>
    Private Shared Function Focused(ByRef frm As Form, ByVal strFormat As String, ByVal strValue As String) As TestNumber
        ' HostNumber puts a button first on the form, so calling Focus here moves focus off that
        ' button and into the box, which runs the box's focus handling.
        Dim rw As TestNumber = HostNumber(frm, strFormat, strValue)
        rw.Focus()
        Return rw
    End Function

    ''' <summary>
    ''' Hands back ForeColor, so the colour asserts check the colour the control has switched its
    ''' own text to, such as NegativeColor or the disabled grey.
    ''' </summary>
    Private Shared Function Shown(ByVal rw As TextBox) As Color
        Return rw.ForeColor
    End Function

    <Fact>
    Public Sub ShowsDisplayFormatAwayFromFocusAndFormatOnIt()
        Dim rw As New TestNumber With {.Format = "#,###.##", .DisplayFormat = "#,##0.00", .NegativeColor = Color.Blue}
        Using frm As Form = Host(New Button, rw)
            rw.Value = "-1234.5"
            ' Unfocused, the box shows DisplayFormat: -1234.5 with "#,##0.00" gives "-1,234.50",
            ' drawn in NegativeColor.
            Assert.Equal("-1,234.50", rw.Text)
            Assert.Equal(Color.Blue, Shown(rw))
            rw.Focus()
            ' Focused, the box shows Format "#,###.##" instead, so the trailing zero goes:
            ' "-1,234.5".
            Assert.Equal("-1,234.5", rw.Text)
            rw.Value = "12"
            Assert.Equal(rw.ForeColor, Shown(rw))
            frm.Controls(0).Focus()
            rw.Format = ""
            rw.Value = "1234"
            ' Once focus is back on the button, an empty Format does not matter, because
            ' DisplayFormat "#,##0.00" turns 1234 into "1,234.00".
            Assert.Equal("1,234.00", rw.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TypingFollowsFormatAndRange()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Focused(frm, "###.##", "")
        Using frm
            rw.Type("12.345x")
            ' "###.##" allows two decimal places, so the third decimal "5" is refused, and so is
            ' the letter "x".
            Assert.Equal("12.34", rw.Text)
            rw.Select(1, 1)
            ' With the "2" selected, the typed digit replaces it, turning "12.34" into "15.34".
            rw.Type("5")
            Assert.Equal("15.34", rw.Text)
            ' The minus sign is added at the front even though the caret sits in the middle of the
            ' number, and the value turns negative.
            rw.Type("-")
            Assert.Equal("-15.34", rw.Text)
            Assert.Equal(rw.NegativeColor, Shown(rw))
            Assert.Equal("-15.34", rw.Value)
            rw.Format = "#,###"
            rw.MaxValue = 2000
            rw.Type("123")
            Assert.Equal("123", rw.Text)
            rw.Type("4")
            ' With "#,###", typing a fourth digit makes the group separator appear: "1,234".
            Assert.Equal("1,234", rw.Text)
            rw.Type("5.")
            ' "12345" would go over MaxValue 2000, and the format has no decimal places, so
            ' neither "5" nor "." is accepted.
            Assert.Equal("1,234", rw.Text)
            rw.MaxValue = 500
            rw.Type("50")
            rw.Type("1")
            ' With MaxValue 500, the "1" that would make 501 is refused, and the box stays at
            ' "50".
            Assert.Equal("50", rw.Text)
        End Using
    End Sub

    <Fact>
    Public Sub KeyBeforeMinusSignIsEditedNotInserted()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Focused(frm, "###.##", "-12.57")
        Using frm
            rw.Key(Keys.Home)
            rw.Type("4")
            ' Home puts the caret before the minus sign, yet the typed 4 replaces the first digit
            ' instead of going in front of the sign: "-12.57" becomes "-42.57".
            Assert.Equal("-42.57", rw.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BackSpaceDeleteAndShiftDeleteStepOverSeparators()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Focused(frm, "#,###", "1234")
        Using frm
            rw.SelectionStart = 1
            rw.Key(Keys.Delete)
            ' The text is "1,234" and the caret sits just before the comma, so Delete steps over
            ' the comma and removes the "2".
            Assert.Equal("134", rw.Text)
            rw.Value = "1234"
            rw.SelectionStart = 2
            rw.Key(Keys.Back)
            ' Here the caret sits just after the comma, so BackSpace steps back over the comma and
            ' removes the "1".
            Assert.Equal("234", rw.Text)
            rw.Value = "1234"
            rw.SelectionStart = 2
            rw.Key(Keys.Delete Or Keys.Shift)
            ' Shift+Delete at the same place gives the same "234" as BackSpace.
            Assert.Equal("234", rw.Text)
            rw.Value = "1234"
            rw.Select(2, 2)
            rw.Key(Keys.Delete)
            ' The selection (2,2) covers "23", so deleting it leaves "14", regrouped without a
            ' separator.
            Assert.Equal("14", rw.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClipboardFollowsClipModeAndPastesDigitsOnly()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Focused(frm, "#,###", "1234")
        Using frm
            rw.SelectAll()
            rw.Key(Keys.Control Or Keys.C)
            ' In the default clip mode, a copy keeps the group separator.
            Assert.Equal("1,234", Clipboard.GetText())
            rw.ClipMode = RWNumber.geClipMode.gnExcludeLiterals
            rw.Select(0, 3)
            rw.Key(Keys.Control Or Keys.X)
            ' With gnExcludeLiterals, cutting the selection "1,2" puts only "12" on the clipboard
            ' and leaves "34".
            Assert.Equal("12", Clipboard.GetText())
            Assert.Equal("34", rw.Text)
            Clipboard.SetText("-5a6")
            rw.Select(0, 0)
            rw.Key(Keys.Control Or Keys.V)
            ' From "-5a6", the paste keeps only the digits 5 and 6 and inserts them before "34",
            ' giving "5,634". The sign and the letter are dropped.
            Assert.Equal("5,634", rw.Text)
        End Using
    End Sub

    ''' <summary>Right-clicks the box; a menu loop that does not return fails the test.</summary>
    Private Shared Sub RightClick(ByVal rw As TestNumber)
        ' Drive gets no steps here, so it only guards the menu loop: if the loop does not return,
        ' the watchdog ends it and the test fails.
        Drive(rw, Sub() rw.Send(WM_CONTEXTMENU, rw.Handle.ToInt32))
        Application.DoEvents()
    End Sub

    ''' <summary>Moves the mouse onto the item and clicks it, as the menu receives a click.</summary>
    Private Shared Sub ClickItem(ByVal menu As ToolStrip, ByVal item As ToolStripItem)
        Dim wndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' lParam carries the client point with y in the high 16 bits and x in the low 16. The +2
        ' lands just inside the item; an item at X=0, Y=4 gives (6 << 16) Or 2 = 393218.
        Dim lParam As New IntPtr((item.Bounds.Y + 2) << 16 Or (item.Bounds.X + 2))
        For Each nMsg As Integer In {&H200, &H201, &H202}
            ' The three messages move the mouse, press the button and release it, as the summary
            ' says. Only the press sets wParam to 1, the left-button flag.
            wndProc.Invoke(menu, {Message.Create(menu.Handle, nMsg, New IntPtr(If(nMsg = &H201, 1, 0)), lParam)})
        Next
    End Sub

    <Fact>
    Public Sub ContextMenuIsTheControlsOwnAndOnlyWhenShown()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Focused(frm, "#,###", "1234")
        Using frm
            RightClick(rw)
            ' ShowContextMenu is off by default, so the right-click does not show the menu.
            Assert.False(rw.ContextMenuStrip.Visible)
            rw.ShowContextMenu = True
            rw.Select(0, 2)
            Clipboard.SetText("7")
            RightClick(rw)
            Dim menu As ContextMenuStrip = rw.ContextMenuStrip
            Assert.True(menu.Visible)
            Assert.Equal({"切り取り(&T)", "コピー(&C)", "貼り付け(&P)", "削除(&D)", "", "全て選択(&A)"},
                         menu.Items.Cast(Of ToolStripItem).Select(Function(item) item.Text))
            ' The clipboard holds "7", so the third item is enabled.
            Assert.True(menu.Items(2).Enabled)
            ClickItem(menu, menu.Items(3))
            ' With "1," selected in "1,234", clicking the fourth item leaves "234".
            Assert.Equal("234", rw.Text)
            ' The test closes the menu itself, because the item click does not close it here.
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ContextMenuOpensOnEmptyClipboardWithPasteDisabled()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Focused(frm, "#,###", "1234")
        Using frm
            rw.ShowContextMenu = True
            Clipboard.Clear()
            rw.SelectAll()
            RightClick(rw)
            Dim menu As ContextMenuStrip = rw.ContextMenuStrip
            Assert.True(menu.Visible)
            Assert.True(menu.Items(1).Enabled)
            ' Right after Clipboard.Clear, the third item is disabled. The second item stays
            ' enabled because there is a selection.
            Assert.False(menu.Items(2).Enabled)
            ' The whole text is already selected here, and the sixth item is shown disabled.
            Assert.False(menu.Items(5).Enabled)
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WmEnableShowsDisabledColourAndRestoresIt()
        Dim rw As New TestNumber With {.ForeColor = Color.Green}
        Using frm As Form = Host(rw)
            rw.Send(WM_ENABLE, 0)
            ' A WM_ENABLE message with wParam 0 makes the box draw DarkGray in place of its Green
            ' ForeColor; wParam 1 brings Green back.
            Assert.Equal(Color.DarkGray, Shown(rw))
            rw.Send(WM_ENABLE, 1)
            Assert.Equal(Color.Green, Shown(rw))
            rw.OwnerEnabledColor = False
            rw.Send(WM_ENABLE, 0)
            ' With OwnerEnabledColor off, the disable message leaves the colour as it is.
            Assert.Equal(Color.Green, Shown(rw))
        End Using
    End Sub

    <Fact>
    Public Sub FocusSelectsAllOnlyWithHighlightText()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Focused(frm, "#,###", "1234")
        Using frm
            ' HighlightText is on by default, so focusing the box selects its whole text.
            Assert.Equal(rw.TextLength, rw.SelectionLength)
            frm.Controls(0).Focus()
            rw.HighlightText = False
            rw.Focus()
            Assert.Equal(0, rw.SelectionLength)
            ' With HighlightText off, focusing the box leaves no selection and puts the caret at
            ' the end of the text.
            Assert.Equal(rw.TextLength, rw.SelectionStart)
        End Using
    End Sub

    <Fact>
    Public Sub ClickSelectsAllAgainAfterMouseLeaves()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Focused(frm, "#,###", "1234")
        Using frm
            rw.SelectionLength = 0
            rw.Send(WM_LBUTTONUP)
            ' The first button release after the box gets focus selects all of the text again.
            Assert.Equal(rw.TextLength, rw.SelectionLength)
            rw.SelectionLength = 0
            rw.Send(WM_LBUTTONUP)
            ' A second release leaves the selection alone. Only a mouse-leave, as on the next
            ' lines, lets a click select all again.
            Assert.Equal(0, rw.SelectionLength)
            rw.Send(WM_MOUSELEAVE)
            rw.Send(WM_LBUTTONUP)
            Assert.Equal(rw.TextLength, rw.SelectionLength)
        End Using
    End Sub

    <Fact>
    Public Sub XPropValueAppliesOnlyAnOkResult()
        Dim rw As New TestNumber With {.Format = "#,###"}
        Using frm As Form = Host(rw)
            Dim prop As New RWProperty(RWProperty.geCntlType.glNumber) With {.C01_Format = "#,###.#", .C01_Value = "12.5", .C01_MaxValue = 100}
            rw.XPropValue = prop
            ' The RWProperty is not marked gnOK, so the setter ignores it and Format does not
            ' change.
            Assert.Equal("#,###", rw.Format)
            prop.DialogResult = RWProperty.geDialogResult.gnOK
            rw.XPropValue = prop
            Assert.Equal("#,###.#", rw.Format)
            Assert.Equal(100D, rw.MaxValue)
            Assert.Equal("12.5", rw.Value)
            prop.C01_Value = "3"
            rw.XPropValue = prop
            ' Assigning the same instance again, after changing C01_Value but without marking it
            ' OK again, does not change Value.
            Assert.Equal("12.5", rw.Value)
        End Using
    End Sub

    <Fact>
    Public Sub InvalidOrOutOfRangeValueLeavesBoxEmpty()
        Dim rw As New TestNumber With {.Format = "#,###.##"}
        Using frm As Form = Host(rw)
            rw.Value = "1234.5"
            rw.Value = "abc"
            ' A string that is not a number empties both Text and Value, rather than keeping the
            ' earlier 1234.5.
            Assert.Equal("", rw.Text)
            Assert.Equal("", rw.Value)
            rw.Value = "200000"
            Assert.Equal("", rw.Text)
            ' 200000 is refused as out of range. The box is then empty and ValueIsNull is True.
            Assert.True(rw.ValueIsNull)
            Assert.Equal("", rw.Value)
        End Using
    End Sub

    <Fact>
    Public Sub DisposeRemovesTheControl()
        Dim rw As New TestNumber
        Using frm As Form = Host(rw)
            rw.Dispose()
            Assert.True(rw.IsDisposed)
            ' Disposing the control also takes it out of its form's Controls.
            Assert.Empty(frm.Controls)
        End Using
    End Sub

    <Fact>
    Public Sub FinalizeEndsQuietlyWhenTheMenuFailsToRelease()
        Dim rw As New TestNumber
        ' Passes as long as the finalizer does not throw, even though the menu's Dispose throws
        ' ObjectDisposedException.
        rw.FinalizeWithFailingMenu()
    End Sub
End Class
