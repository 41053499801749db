' Edits one RWProperty in a modal dialog whose tab pages depend on the property's CntlType:
' number, text or mask. Load runs InitForm to drop the pages of the other types, then setValue to
' copy the property's fields into the controls and fill the combo boxes. OK runs getValue, which
' validates the inputs and writes them back into m_Value. A failed check shows a message, sets
' mIsError and moves focus to the bad field. mImeModeArr maps combo indexes to ImeMode values for
' getValue; it is built while the IME combos are filled and released when the form closes.
Imports System.Windows.Forms
Imports Galvito.Window.Forms.RWClass
Imports Galvito.Window.Forms.RWCollection

Friend Class RWPropertyForm

    ' -------------------------------------------------------------------------
    ' 定数定義
    ' -------------------------------------------------------------------------
    Private Enum enmTab As Integer
        NumbTab1 = 0
        TextTab1 = 4
        MaskTab1 = 8
        KeysTab1 = 12
    End Enum

    ''' <summary>
    ''' Key prefixes of the tab pages. InitForm appends a digit from 1 to 4, so cstTextTab &amp; 2
    ''' becomes the key "TextTab2", while cstKeyTab is used as a whole key.
    ''' </summary>
    Private Const cstNumTab = "NumTab"
    Private Const cstTextTab = "TextTab"
    Private Const cstMaskTab = "MaskTab"
    Private Const cstKeyTab = "XKeys"

    ' -------------------------------------------------------------------------
    ' 内部変数定義
    ' -------------------------------------------------------------------------
    Private m_Value As RWProperty
    ''' <summary>
    ''' Index i holds the ImeMode shown as item i of an IME combo box. setImeModeCombo fills it once
    ''' and FormClosing sets it back to Nothing, so each opening of the form builds it again.
    ''' </summary>
    Private mImeModeArr() As ImeMode
    ''' <summary>
    ''' While True, FormClosing cancels a close with OK. cmdEnter sets DialogResult.OK only after
    ''' getValue succeeded, so a failed validation leaves the form open.
    ''' </summary>
    Private mIsError As Boolean

    ' -------------------------------------------------------------------------
    ' プロパティ定義
    ' -------------------------------------------------------------------------
    Public Property Value() As RWProperty
        Set(ByVal Value As RWProperty)
            ' Must be set before the form loads, since InitForm, setValue and getValue all read
            ' m_Value with no check for Nothing. getValue writes the edited fields into this same
            ' m_Value that the getter returns.
            m_Value = Value
        End Set
        Get
            Return m_Value
        End Get
    End Property

    ' -------------------------------------------------------------------------
    ' メソッド定義
    ' -------------------------------------------------------------------------
    Private Sub cmdEnter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEnter.Click
        Try
            ' Cleared before each attempt; getValue sets it again only if this attempt fails.
            mIsError = False
            ' On failure the form stays open; on success OK closes the modal form.
            If Not getValue() Then Exit Sub
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Clearing the flag lets FormClosing pass even right after a failed OK.
        mIsError = False
        Me.Close()
    End Sub

    Private Sub XCOM025S01_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Blocks a close with OK while the last validation failed; the close box and Cancel still
        ' close.
        If mIsError AndAlso Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
            e.Cancel = True
            Exit Sub
        End If
        ' Reached only when the close goes ahead, so the map stays while the form is still open
        ' for another OK attempt, and the next Load rebuilds it.
        If Not mImeModeArr Is Nothing Then
            Erase mImeModeArr
            mImeModeArr = Nothing
        End If
    End Sub

    Private Sub XCOM025S01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mIsError = False
            ' InitForm runs first so that only the pages of the current type remain before
            ' setValue fills them; any exception from either is rethrown out of the Load handler.
            InitForm()
            setValue()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub InitForm()
        Dim ctromitLoop As Integer
        Try
            'cstKeyTab
            Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstKeyTab)
            ' Number removes every Text and Mask page and NumTab4, leaving NumTab1 to NumTab3.
            ' Text leaves TextTab1 to TextTab3, and Mask leaves MaskTab1 and MaskTab2. For any
            ' other CntlType only the XKeys page is removed.
            If m_Value.CntlType = RWProperty.geCntlType.glNumber Then
                For ctromitLoop = 1 To 4
                    Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstTextTab & ctromitLoop)
                Next
                For ctromitLoop = 1 To 4
                    Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstMaskTab & ctromitLoop)
                Next
                Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstNumTab & 4)
            ElseIf m_Value.CntlType = RWProperty.geCntlType.glText Then
                ' The type's first page is selected before the pages ahead of it go, since Mono
                ' shows no page when the selected one is removed.
                Me.TabControl.SelectedTab = Me.TabControl.TabPages(RWPropertyForm.cstTextTab & 1)
                For ctromitLoop = 1 To 4
                    Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstNumTab & ctromitLoop)
                Next
                For ctromitLoop = 1 To 4
                    Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstMaskTab & ctromitLoop)
                Next
                Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstTextTab & 4)
            ElseIf m_Value.CntlType = RWProperty.geCntlType.glMask Then
                Me.TabControl.SelectedTab = Me.TabControl.TabPages(RWPropertyForm.cstMaskTab & 1)
                For ctromitLoop = 1 To 4
                    Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstNumTab & ctromitLoop)
                Next
                For ctromitLoop = 1 To 4
                    Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstTextTab & ctromitLoop)
                Next
                Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstMaskTab & 3)
                Me.TabControl.TabPages.RemoveByKey(RWPropertyForm.cstMaskTab & 4)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub setValue()
        Try
            With m_Value
                ' Only the controls of the current type are filled. The combo boxes get their
                ' items here too, so getValue relies on setValue having run first for their items
                ' and SelectedIndex.
                If (.CntlType = RWProperty.geCntlType.glNumber) Then
                    Me.txtC01CustomFormat.Text = .C01_Format
                    Me.txtC01DisplayFormat.Text = .C01_DisplayFormat
                    Me.txtC01MinValue.Text = .C01_MinValue.ToString
                    Me.txtC01MaxValue.Text = .C01_MaxValue.ToString
                    Me.txtC01Value.Text = .C01_Value
                    Me.chkC01HighlightText.Checked = .C01_HighlightText
                    ' setClipModeCombo adds the two items and uses C01_ClipMode as the index, so
                    ' the value must be -1, 0 or 1; any other value makes SelectedIndex throw, and
                    ' that exception leaves Load.
                    Me.setClipModeCombo(Me.cboC01ClipMode, .C01_ClipMode)
                    Me.cboC01ClipMode.SelectedIndex = .C01_ClipMode
                    Me.chkC01ShowContextMenu.Checked = .C01_ShowContextMenu
                ElseIf (m_Value.CntlType = RWProperty.geCntlType.glText) Then
                    Me.txtC02CustomMask.Text = .C02_Format
                    Me.chkC02HighlightText.Checked = .C02_HighlightText
                    Me.chkC02AllowSpace.Checked = .C02_AllowSpace
                    Me.txtC02MaxLength.Text = .C02_MaxLength.ToString
                    Me.chkC02IsLengthAsByte.Checked = .C02_LengthAsByte
                    Me.chkC02ShowContextMenu.Checked = .C02_ShowContextMenu
                    ' The stored ImeMode is looked up in mImeModeArr to pick the item, while
                    ' C02_IMEStatus is used directly as an index into two items.
                    Me.setImeModeCombo(Me.cboC02ImeMode, .C02_ImeMode)
                    Me.setImeModeStatusCombo(Me.cboC02ImeStatus, .C02_IMEStatus)
                    Me.txtC02Text.Text = .C02_Text
                ElseIf (m_Value.CntlType = RWProperty.geCntlType.glMask) Then
                    Me.txtC03sFormatString.Text = .C03_Format
                    Me.chkC03HighlightText.Checked = .C03_HighlightText
                    Me.chkC03AllowSpace.Checked = .C03_AllowSpace
                    Me.setClipModeCombo(Me.cboC03ClipMode, .C03_ClipMode)
                    Me.chkC03ShowContextMenu.Checked = .C03_ShowContextMenu
                    Me.setImeModeCombo(Me.cboC03ImeMode, .C03_ImeMode)
                    Me.txtC03PromptChar.Text = .C03_PromptChar
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Function getValue() As Boolean

        Dim errCntl As Control = Nothing
        Dim errTab As TabPage = Nothing

        Try
            With m_Value
                ' Fields are written into m_Value as each one passes, so when a later check fails,
                ' the fields set before it are already changed. For example, in the number branch
                ' a bad MaxValue leaves the new Format, DisplayFormat and MinValue in place.
                If (.CntlType = RWProperty.geCntlType.glNumber) Then
                    'Tab1
                    .C01_Format = RTrim(Me.txtC01CustomFormat.Text)
                    .C01_DisplayFormat = RTrim(Me.txtC01DisplayFormat.Text)
                    ' IsNumeric guards the parse. The text box's direct parent is taken as its tab
                    ' page so that Finally can bring that page forward.
                    If (IsNumeric(Me.txtC01MinValue.Text) = False) Then
                        errCntl = Me.txtC01MinValue
                        errTab = Me.txtC01MinValue.Parent
                        Throw New Exception("入力値に誤りがあります。")
                    End If
                    .C01_MinValue = Decimal.Parse(Me.txtC01MinValue.Text)
                    If (IsNumeric(Me.txtC01MaxValue.Text) = False) Then
                        errCntl = Me.txtC01MaxValue
                        errTab = Me.txtC01MaxValue.Parent
                        Throw New Exception("入力値に誤りがあります。")
                    End If
                    .C01_MaxValue = Decimal.Parse(Me.txtC01MaxValue.Text)
                    ' An empty value is accepted and stored as empty text; a non-empty one must be
                    ' numeric but is kept as the typed string, not parsed.
                    If ((Me.txtC01Value.Text.Length <> 0) And (IsNumeric(Me.txtC01Value.Text) = False)) Then
                        errCntl = Me.txtC01Value
                        errTab = Me.txtC01Value.Parent
                        Throw New Exception("入力値に誤りがあります。")
                    End If
                    .C01_Value = Me.txtC01Value.Text
                    .C01_HighlightText = Me.chkC01HighlightText.Checked
                    ' The selected index itself is stored as the clip mode, matching the 0 and 1
                    ' prefixes of the items setClipModeCombo adds.
                    .C01_ClipMode = Me.cboC01ClipMode.SelectedIndex
                    .C01_ShowContextMenu = Me.chkC01ShowContextMenu.Checked
                ElseIf (m_Value.CntlType = RWProperty.geCntlType.glText) Then
                    .C02_Format = Me.txtC02CustomMask.Text
                    .C02_HighlightText = Me.chkC02HighlightText.Checked
                    .C02_AllowSpace = Me.chkC02AllowSpace.Checked
                    If (IsNumeric(Me.txtC02MaxLength.Text) = False) Then
                        errCntl = Me.txtC02MaxLength
                        errTab = Me.txtC02MaxLength.Parent
                        Throw New Exception("入力値に誤りがあります。")
                    End If
                    .C02_MaxLength = Integer.Parse(Me.txtC02MaxLength.Text)
                    .C02_LengthAsByte = Me.chkC02IsLengthAsByte.Checked
                    .C02_ShowContextMenu = Me.chkC02ShowContextMenu.Checked
                    ' SelectedIndex is turned back into an ImeMode through mImeModeArr, the same
                    ' table setImeModeCombo used to select it.
                    .C02_ImeMode = Me.mImeModeArr(Me.cboC02ImeMode.SelectedIndex)
                    .C02_IMEStatus = Me.cboC02ImeStatus.SelectedIndex
                    .C02_Text = Me.txtC02Text.Text
                ElseIf (m_Value.CntlType = RWProperty.geCntlType.glMask) Then
                    .C03_Format = Me.txtC03sFormatString.Text
                    .C03_HighlightText = Me.chkC03HighlightText.Checked
                    .C03_AllowSpace = Me.chkC03AllowSpace.Checked
                    .C03_ClipMode = Me.cboC03ClipMode.SelectedIndex
                    .C03_ShowContextMenu = Me.chkC03ShowContextMenu.Checked
                    .C03_ImeMode = Me.mImeModeArr(Me.cboC03ImeMode.SelectedIndex)
                    ' The prompt must be exactly one character: "_" passes, while an empty box or
                    ' "__" fails.
                    If Me.txtC03PromptChar.Text.Length <> 1 Then
                        errCntl = Me.txtC03PromptChar
                        errTab = Me.txtC03PromptChar.Parent
                        Throw New Exception("入力値に誤りがあります。")
                    End If
                    .C03_PromptChar = Me.txtC03PromptChar.Text
                End If
            End With
            Return True
        Catch ex As Exception
            ' Any exception in the Try, including the ones thrown above, ends here: its message is
            ' shown, and mIsError makes FormClosing refuse an OK close.
            MsgBox(ex.Message)
            mIsError = True
        Finally
            ' Also runs after success, but then both are Nothing and nothing moves. On a failed
            ' check the page is selected before Focus so that the control is on the visible page
            ' when it takes focus.
            If Not errTab Is Nothing Then
                Me.TabControl.SelectedTab = errTab
            End If
            If Not errCntl Is Nothing Then
                errCntl.Focus()
            End If
        End Try

        ' Reached only after the Catch, since the success path returns True inside the Try.
        Return False
    End Function

    Private Sub setImeModeCombo(ByVal objCombo As ComboBox, ByVal nMode As ImeMode)

        Dim ctrCntlLoop As Integer

        Try
            With objCombo
                'ｺﾝﾎﾞﾎﾞｯｸｽにｱｲﾃﾑを設定
                .Items.Clear()
                .Items.Add("親のIME ﾓｰﾄﾞを継承-Inherit")
                .Items.Add("なし (既定)-NoControl")
                .Items.Add("IME がオン-On")
                .Items.Add("IME がオフ-Off")
                .Items.Add("IME が無効-Disable")
                .Items.Add("ひらがな DBC-Hiragana")
                .Items.Add("カタカナ DBC-Katakana")
                .Items.Add("カタカナ SBC-KatakanaHalf")
                .Items.Add("2バイトの英数字-AlphaFull")
                .Items.Add("1バイトの英数字 (SBC)-Alpha")
                .Items.Add("ハングル DBC-HangulFull")
                .Items.Add("ハングル SBC-Hangul")
                .Items.Add("IME が閉じた状態-Close")
                .Items.Add("HalfShape の IME-OnHalf")
                ' The map is built only once, and its order must match the fourteen items above,
                ' because an item's index is used as the array index. ReDim with Items.Count (14)
                ' gives indexes 0 to 14. Slot 14 keeps the enum's default value, which NoControl
                ' already holds at index 1, so the first-match search below never selects it.
                If mImeModeArr Is Nothing Then
                    ReDim mImeModeArr(objCombo.Items.Count)
                    mImeModeArr(0) = ImeMode.Inherit
                    mImeModeArr(1) = ImeMode.NoControl
                    mImeModeArr(2) = ImeMode.On
                    mImeModeArr(3) = ImeMode.Off
                    mImeModeArr(4) = ImeMode.Disable
                    mImeModeArr(5) = ImeMode.Hiragana
                    mImeModeArr(6) = ImeMode.Katakana
                    mImeModeArr(7) = ImeMode.KatakanaHalf
                    mImeModeArr(8) = ImeMode.AlphaFull
                    mImeModeArr(9) = ImeMode.Alpha
                    mImeModeArr(10) = ImeMode.HangulFull
                    mImeModeArr(11) = ImeMode.Hangul
                    mImeModeArr(12) = ImeMode.Close
                    mImeModeArr(13) = ImeMode.OnHalf
                End If

                ' Selects the first index whose ImeMode equals nMode; if none matches, no item is
                ' selected, since Items.Clear reset the selection.
                For ctrCntlLoop = 0 To mImeModeArr.Length - 1
                    If mImeModeArr(ctrCntlLoop) = nMode Then
                        objCombo.SelectedIndex = ctrCntlLoop
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub setImeModeStatusCombo(ByVal objCombo As ComboBox, ByVal nMode As Integer)
        Try
            With objCombo
                'ｺﾝﾎﾞﾎﾞｯｸｽにｱｲﾃﾑを設定
                .Items.Clear()
                .Items.Add("0-「変換しない」")
                .Items.Add("1-「変換する」")
                ' nMode is used as the index directly: 0 and 1 select an item, -1 clears the
                ' selection, and any other value throws to the caller.
                .SelectedIndex = nMode
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub setClipModeCombo(ByVal objCombo As ComboBox, ByVal nMode As Integer)
        Try
            With objCombo
                'ｺﾝﾎﾞﾎﾞｯｸｽにｱｲﾃﾑを設定
                .Items.Clear()
                .Items.Add("0-「リテラル文字列を含む」")
                .Items.Add("1-「リテラル文字列を除く」")
                ' Same rule as setImeModeStatusCombo: nMode must be -1, 0 or 1.
                .SelectedIndex = nMode
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub TextTab3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTab3.Click

    End Sub
End Class
