''' <summary>
''' Runs the property dialog the way the PropertyGrid's … button does, then checks what an OK or a
''' Cancel leaves behind. For RWNumber, EditXPropValue finds the XPropValue grid item and calls its
''' editor with that item as context, so an OK reaches the control through the setter. EditAlone
''' calls the editor with no context, so only the RWProperty instance changes, and the test reads
''' its C02_ or C03_ fields. Each step runs on the newest open form. A bad entry therefore takes
''' three steps: one to enter it, one to close the message box it raises, and one to fix the field
''' on the dialog.
''' </summary>
Public Class RWPropertyTests
    ''' <summary>The example's RWNumber, never focused.</summary>
    Private Shared Function Example(ByRef frm As Form) As TestNumber
        ' Sets up the same Format and Value as the example program. The box is never focused, so
        ' Text shows the formatted value.
        Return HostNumber(frm, "#,###.##", "1234.5")
    End Function

    Private Shared Sub Click(ByVal dlg As Form, ByVal strName As String)
        ' PerformClick runs the button's own click handling, so the dialog closes or stays open
        ' exactly as it would for a user.
        CType(Field(dlg, strName), Button).PerformClick()
    End Sub

    ''' <summary>The page shown and the control focused, as "page/control".</summary>
    Private Shared Function Where(ByVal dlg As Form) As String
        ' Reads the name of the selected TabControl page and of the dialog's ActiveControl, to
        ' show where a failed check left the user.
        Return CType(Field(dlg, "TabControl"), TabControl).SelectedTab.Name & "/" & dlg.ActiveControl.Name
    End Function

    ''' <summary>Opens the dialog on an RWProperty through the editor, with no grid behind it.</summary>
    Private Shared Sub EditAlone(ByVal prop As RWProperty, ByVal ParamArray steps() As Action(Of Form))
        ' The empty shown form only serves as the owner that Drive's watchdog invokes on. The
        ' editor gets no context, so it runs no property setter.
        Using frm As Form = Host()
            Drive(frm, Sub() Call New RWPropertyUIEditor().EditValue(Nothing, Nothing, prop), steps)
        End Using
    End Sub

    <Fact>
    Public Sub DialogOkAppliesEveryNumberSetting()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Example(frm)
        Using frm
            EditXPropValue(rw, Sub(dlg)
                                   ' Index 1 of the clip-mode list is checked below as
                                   ' gnExcludeLiterals.
                                   CType(Field(dlg, "cboC01ClipMode"), ComboBox).SelectedIndex = 1
                                   CType(Field(dlg, "chkC01HighlightText"), CheckBox).Checked = False
                                   CType(Field(dlg, "chkC01ShowContextMenu"), CheckBox).Checked = True
                                   Field(dlg, "txtC01CustomFormat").Text = "#,###.#"
                                   Field(dlg, "txtC01DisplayFormat").Text = "#,##0.00"
                                   Field(dlg, "txtC01MinValue").Text = "-500"
                                   Field(dlg, "txtC01MaxValue").Text = "5000"
                                   Field(dlg, "txtC01Value").Text = "-321.5"
                                   Click(dlg, "cmdEnter")
                               End Sub)
            Assert.Equal(RWNumber.geClipMode.gnExcludeLiterals, rw.ClipMode)
            Assert.False(rw.HighlightText)
            Assert.True(rw.ShowContextMenu)
            Assert.Equal("#,###.#", rw.Format)
            Assert.Equal("#,##0.00", rw.DisplayFormat)
            Assert.Equal(-500D, rw.MinValue)
            Assert.Equal(5000D, rw.MaxValue)
            Assert.Equal("-321.5", rw.Value)
            ' The box is not focused, so Text uses the new DisplayFormat: -321.5 becomes
            ' "-321.50".
            Assert.Equal("-321.50", rw.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DialogOkWithOnlyFormatChangedKeepsValue()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Example(frm)
        Using frm
            EditXPropValue(rw, Sub(dlg)
                                   Field(dlg, "txtC01CustomFormat").Text = "#,###.#"
                                   Click(dlg, "cmdEnter")
                               End Sub)
            Assert.Equal("#,###.#", rw.Format)
            ' Value "1234.5" fits the one-decimal format "#,###.#", so it is kept, and the box
            ' shows "1,234.5".
            Assert.Equal("1234.5", rw.Value)
            Assert.Equal("1,234.5", rw.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DialogCancelLeavesControl()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Example(frm)
        Using frm
            EditXPropValue(rw, Sub(dlg)
                                   Field(dlg, "txtC01CustomFormat").Text = "###"
                                   Field(dlg, "txtC01Value").Text = "7"
                                   Click(dlg, "cmdCancel")
                               End Sub)
            Assert.Equal("#,###.##", rw.Format)
            Assert.Equal("1234.5", rw.Value)
            ' After Cancel, neither the format nor the value typed into the dialog reaches the
            ' control.
            Assert.Equal("1,234.5", rw.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DialogStaysOpenOnBadNumberWithFieldFocused()
        Dim frm As Form = Nothing
        Dim rw As TestNumber = Example(frm)
        Dim strWhere As String = ""
        Using frm
            EditXPropValue(rw, Sub(dlg)
                                   Field(dlg, "txtC01CustomFormat").Text = "###.#"
                                   Field(dlg, "txtC01MinValue").Text = "abc"
                                   ' "abc" is not a number, so OK shows a message box in place of
                                   ' closing. The second step closes that box.
                                   Click(dlg, "cmdEnter")
                               End Sub,
                           Sub(msg) msg.Close(),
                           Sub(dlg)
                               strWhere = Where(dlg)
                               Field(dlg, "txtC01MinValue").Text = "-10"
                               Click(dlg, "cmdEnter")
                           End Sub)
            ' After the message, the dialog has switched to page NumTab3 with the minimum field
            ' focused.
            Assert.Equal("NumTab3/txtC01MinValue", strWhere)
            ' The "###.#" typed in the first step survives the error, so the later OK applies both
            ' it and the corrected minimum.
            Assert.Equal("###.#", rw.Format)
            Assert.Equal(-10D, rw.MinValue)
        End Using
    End Sub

    <Fact>
    Public Sub DialogEditsTextSettings()
        Dim prop As New RWProperty(RWProperty.geCntlType.glText)
        Dim strWhere As String = ""
        EditAlone(prop, Sub(dlg)
                            ' A maximum length of "x" is refused the same way, with a message box,
                            ' and the dialog then sits on TextTab1 with that field focused.
                            Field(dlg, "txtC02MaxLength").Text = "x"
                            Click(dlg, "cmdEnter")
                        End Sub,
                  Sub(msg) msg.Close(),
                  Sub(dlg)
                      strWhere = Where(dlg)
                      Field(dlg, "txtC02MaxLength").Text = "20"
                      Field(dlg, "txtC02CustomMask").Text = "AAA"
                      CType(Field(dlg, "chkC02HighlightText"), CheckBox).Checked = False
                      CType(Field(dlg, "chkC02AllowSpace"), CheckBox).Checked = False
                      CType(Field(dlg, "chkC02IsLengthAsByte"), CheckBox).Checked = True
                      CType(Field(dlg, "chkC02ShowContextMenu"), CheckBox).Checked = True
                      CType(Field(dlg, "cboC02ImeMode"), ComboBox).SelectedIndex = 5
                      CType(Field(dlg, "cboC02ImeStatus"), ComboBox).SelectedIndex = 0
                      Field(dlg, "txtC02Text").Text = "abc"
                      Click(dlg, "cmdEnter")
                  End Sub)
        Assert.Equal("TextTab1/txtC02MaxLength", strWhere)
        ' With no context, the editor only marks the instance gnOK. The fields below are read from
        ' prop, not from any control.
        Assert.Equal(CInt(RWProperty.geDialogResult.gnOK), prop.DialogResult)
        Assert.Equal(20, prop.C02_MaxLength)
        ' The custom mask field is stored in C02_Format.
        Assert.Equal("AAA", prop.C02_Format)
        Assert.False(prop.C02_HighlightText)
        Assert.False(prop.C02_AllowSpace)
        Assert.True(prop.C02_LengthAsByte)
        Assert.True(prop.C02_ShowContextMenu)
        ' Index 5 of the IME list is checked as ImeMode.Hiragana, and index 0 of the status list
        ' as 0.
        Assert.Equal(ImeMode.Hiragana, prop.C02_ImeMode)
        Assert.Equal(0, prop.C02_IMEStatus)
        Assert.Equal("abc", prop.C02_Text)
    End Sub

    <Fact>
    Public Sub DialogEditsMaskSettings()
        Dim prop As New RWProperty(RWProperty.geCntlType.glMask)
        Dim strWhere As String = ""
        EditAlone(prop, Sub(dlg)
                            ' An empty prompt character is refused; the next step finds the dialog
                            ' on MaskTab1 with the prompt field focused.
                            Field(dlg, "txtC03PromptChar").Text = ""
                            Click(dlg, "cmdEnter")
                        End Sub,
                  Sub(msg) msg.Close(),
                  Sub(dlg)
                      strWhere = Where(dlg)
                      Field(dlg, "txtC03PromptChar").Text = "_"
                      Field(dlg, "txtC03sFormatString").Text = "99-99"
                      CType(Field(dlg, "chkC03HighlightText"), CheckBox).Checked = True
                      CType(Field(dlg, "chkC03AllowSpace"), CheckBox).Checked = False
                      CType(Field(dlg, "cboC03ClipMode"), ComboBox).SelectedIndex = 1
                      CType(Field(dlg, "chkC03ShowContextMenu"), CheckBox).Checked = True
                      CType(Field(dlg, "cboC03ImeMode"), ComboBox).SelectedIndex = 3
                      Click(dlg, "cmdEnter")
                  End Sub)
        Assert.Equal("MaskTab1/txtC03PromptChar", strWhere)
        Assert.Equal(CInt(RWProperty.geDialogResult.gnOK), prop.DialogResult)
        ' The one-character text "_" is stored as the Char C03_PromptChar.
        Assert.Equal("_"c, prop.C03_PromptChar)
        Assert.Equal("99-99", prop.C03_Format)
        Assert.True(prop.C03_HighlightText)
        Assert.False(prop.C03_AllowSpace)
        Assert.Equal(1, prop.C03_ClipMode)
        Assert.True(prop.C03_ShowContextMenu)
        ' Index 3 of the mask IME list is checked as ImeMode.Off.
        Assert.Equal(ImeMode.Off, prop.C03_ImeMode)
    End Sub
End Class
