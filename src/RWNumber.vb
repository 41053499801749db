' A numeric entry box that keeps its number as working text in m_Text, with m_objPutValue marking
' whether any value is set, and redraws the base control's text from that working text.
' Keystrokes, deletions and pastes are intercepted and, on most paths, checked by IsValidateError
' against the Format length and the MinValue to MaxValue range. Accepted changes are written back
' through EditText or through the Value setter, which calls ShowText. On Enter the number is shown
' with Format, and on Leave or when unfocused with DisplayFormat, both through getFormatString,
' which cuts digits to the counts getDecimalPlace took from Format. Most property setters mirror
' their value into the shared RWProperty object, and XPropValue copies a confirmed dialog's values
' back.
Imports System.ComponentModel

Public Class RWNumber
#Region "Protected CONSTぱらめーた"
    ''式＿Format=#,###.#;\-#,###.#;0;'-'という書式に関連する記号に対応する定数"
    Protected Const m_CONSTsMinusSign As String = "-" 'マイナス符合
    ''' <summary>
    ''' Decimal point used by every parser and editor here; it holds the same character as
    ''' m_CONSTsDecimalPlace, which only the allowed-format-character list uses.
    ''' </summary>
    Protected Const m_CONSTsPriod As String = "." '小数点アクタ文字列
    Protected Const m_CONSTsNumSymbol As String = "#" '数値プレースサンボル
    ''' <summary>
    ''' Thousands separator: getDecimalValue strips it before parsing, DeleteText steps over it, and
    ''' CopyClipBoard removes it when ClipMode excludes literals.
    ''' </summary>
    Protected Const m_CONSTsCurency As String = ","
    ''汎用的に利用か可能な変数、定数"
    Protected Const m_CONSTsDecimalPlace As String = "." '小数点アクタ文字列
    Protected Const m_CONSTsNumericMask As String = "0" '数値マスク記号
    ''' <summary>
    ''' Zero that getDecimalValue and OnEnter pad before or after a bare point; OnKeyPress also
    ''' compares a typed key with it.
    ''' </summary>
    Protected Const m_CONSTsZero As String = "0" '数値マスク記号

    ''コンテキストメニュー関連定数"
    Protected Const m_CONSTsCut As String = "切り取り(&T)"
    ''' <summary>
    ''' Like the cut caption above, these captions double as command keys: mContextMenu_ItemClicked
    ''' picks the action by comparing the clicked item's text with these constants, so changing a
    ''' caption changes both the label and the match.
    ''' </summary>
    Protected Const m_CONSTsCopy As String = "コピー(&C)"
    Protected Const m_CONSTsPaste As String = "貼り付け(&P)"
    Protected Const m_CONSTsDel As String = "削除(&D)"
    Protected Const m_CONSTsAllSel As String = "全て選択(&A)"

    Protected mbDisposed As Boolean = False


    ''' <summary>
    ''' Win32 WM_ENABLE, sent when the window is enabled or disabled; WndProc compares its wParam
    ''' with 1, the enabling case.
    ''' </summary>
    Protected Const m_CONST_WM_ENABLE As Integer = &HA
    Protected Const m_CONST_WM_PARAM_TRUE As Integer = 1 ' WParm が True の場合

    Protected m_MoneyFormatSign As String = ".,-" '金額書式の時に利用する記号


    Protected m_CustomFormat As String = "" '書式

    Protected m_DisplayFormat As String = "" '書式'非フォーカス時のフォーマット
    ''' <summary>
    ''' Range checked by IsValidateError on every checked edit and by ShowText on every redraw; a
    ''' number outside it is rejected while typing and cleared when set, never clamped.
    ''' </summary>
    Protected m_nMinValue As Decimal = -99999 '最小値
    Protected m_nMaxValue As Decimal = 99999 '最大値
    ''' <summary>
    ''' Set from the Value setter's parse, but readers such as the Value getter and FormatTextValue
    ''' derive the number from m_Text again instead.
    ''' </summary>
    Protected m_nValue As Decimal = 0 '内部値を保持
    ''' <summary>
    ''' Working text the number is parsed from; it can hold commas, a bare point or a lone minus,
    ''' which getDecimalValue normalizes. OnLeave, OnKeyPress, PasteClipBoard and EditText refresh
    ''' it from the box's text.
    ''' </summary>
    Protected m_Text As String
    Protected m_IsHighlightText As Boolean = True 'フォーカス時に全選択する

    Protected m_DefaultValueColor As Color = Color.Black '通常色
    Protected m_MinusForeColor As Color = Color.Red 'マイナス時の色"

    'Formatの書式、ツール表示
    Protected m_nNumberPlace As Integer = 0 '数値部分の桁数
    ''' <summary>
    ''' Together with m_nNumberPlace, the digit counts that getDecimalPlace takes from Format with
    ''' commas left out; e.g. "#,###.##" gives 4 integer and 2 decimal places. getFormatString cuts
    ''' values to them, and OnEnter and EditDecimalChar consult them.
    ''' </summary>
    Protected m_nDecimalPlace As Integer = 0 '小数部分の桁数

    ''マウス関連'
    Protected m_IsMouseTextFocus As Boolean = False 'マウスクリック時にセレクトしているかの判定"

    Protected m_ClipModeType As geClipMode = geClipMode.gnIncludeLiterals

    ''' <summary>
    ''' False by default, so mContextMenu_Opening cancels the menu until ShowContextMenu is set.
    ''' </summary>
    Protected m_IsShowContextMenu As Boolean = False 'コンテキストメニュー表示するかを保持
    ''' <summary>
    ''' When True, WndProc paints the text DarkGray when the control is disabled.
    ''' </summary>
    Protected m_IsOwnerEnabledColor As Boolean = True
    'ValueプロパティにセットしたObject
    Protected m_objPutValue As Object = Nothing
    ''' <summary>
    ''' Only these characters are allowed in Format; FormatCheck rejects a format holding anything
    ''' else.
    ''' </summary>
    Protected m_TextMaskArr As String() = {m_CONSTsNumSymbol, m_CONSTsCurency, m_CONSTsDecimalPlace, m_CONSTsNumericMask, m_CONSTsMinusSign}

#Region "Declare ContextMenu"
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on the Opening and ItemClicked handlers follow
    ''' whichever strip is assigned, including the one InitClass creates.
    ''' </summary>
    Protected WithEvents m_ContextMenu As ContextMenuStrip
#End Region
    ''' <summary>
    ''' Shared settings object; most property setters write their new value here, and
    ''' setDialogProperty may replace it with the object a dialog returns.
    ''' </summary>
    Protected m_PropValue As RWProperty


    ''' <summary>
    ''' Exceptions from Dispose(False) are swallowed so the base finalizer in Finally still runs.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Try
            Me.Dispose(False)
        Catch
        Finally
            MyBase.Finalize()
        End Try
    End Sub

    Public Sub New()
        MyBase.New()
        m_ContextMenu = Me.ContextMenuStrip
        m_PropValue = Nothing
        ' Created before InitClass and before any setter can run, because the HighlightText,
        ' Format, MinValue and other setters write into it without checking for Nothing.
        m_PropValue = New RWProperty(RWProperty.geCntlType.glNumber)

        InitClass()
    End Sub


    Private Sub InitClass()
        'クラスの初期化
        'コンテキストメニュー設定
        ' The input method is turned off so keys reach OnKeyPress as single characters.
        Me.ImeMode = System.Windows.Forms.ImeMode.Disable
        'プロパティ初期化
        Me.TextAlign = System.Windows.Forms.HorizontalAlignment.Right '右寄せ
        ' Base length limit; the Format setter later sets it to the format's length plus one.
        MyBase.MaxLength = 0
        'マウス関連焦点から初期化
        m_IsMouseTextFocus = False
        Me.m_ContextMenu = New ContextMenuStrip
        'セパレータ生成
        Dim AddContextSep As ToolStripSeparator = New ToolStripSeparator
        Me.ContextMenuStrip = Me.m_ContextMenu
        ' Mono's TextBox has a ContextMenu of its own, which it would show ahead of this one.
        Me.ContextMenu = Nothing
        ' Item order is fixed by meMenu: cut 0, copy 1, paste 2, delete 3, the separator 4 and
        ' select-all 5. An item added or moved here must be matched there, or Opening enables the
        ' wrong items.
        With Me.m_ContextMenu.Items
            .Clear()
            .Add(m_CONSTsCut)
            .Add(m_CONSTsCopy)
            .Add(m_CONSTsPaste)
            .Add(m_CONSTsDel)
            .AddRange(New System.Windows.Forms.ToolStripItem() {AddContextSep})
            .Add(m_CONSTsAllSel)
        End With
        m_objPutValue = Nothing
    End Sub

#End Region

#Region "TextBoxの変更プロパティ部分"

#Region "変更されたプロパティ"
    ''' <summary>
    ''' The getter always returns 0 and the setter does nothing, so callers cannot cap the length;
    ''' the Format setter sets the base MaxLength directly through MyBase.
    ''' </summary>
    <Category("XCOM025C01 Property") _
        , Description("") _
        , Browsable(True) _
        , [ReadOnly](True) _
        , DesignOnly(False) _
        , DefaultValue("")> _
    Public Shadows Property MaxLength() As Integer '文字数制限プロパティは使用しない。非表示にする
        Get
            Return 0
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property
    ''' <summary>
    ''' Shadowed as read-only so that no masking character can be set through this control; the
    ''' getter returns the null character.
    ''' </summary>
    <Category("XCOM025C01 Property") _
    , Description("コントロールでパスワードの文字をマスクするために使用される文字を取得または設定します。") _
    , Browsable(False) _
    , [ReadOnly](True) _
    , DesignOnly(True) _
    , DefaultValue("")> _
    Public Shadows ReadOnly Property PasswordChar() As Char
        Get
            Return Nothing
        End Get
    End Property
#End Region

#Region "追加したプロパティ"

    ''' <summary>
    ''' Read by OnEnter, which either selects everything or puts the caret at the end, and by
    ''' OnMouseUp and OnMouseLeave for click selection.
    ''' </summary>
    <Category("XCOM025C01 Property") _
      , Description("フォーカス取得時に、テキストを選択するかどうかを設定。") _
      , Browsable(True) _
      , [ReadOnly](False) _
      , DesignOnly(False)> _
    Public Property HighlightText() As Boolean
        Get
            Return Me.m_IsHighlightText '全選択
        End Get
        Set(ByVal Value As Boolean)
            Me.m_IsHighlightText = Value
            m_PropValue.C01_HighlightText = Me.m_IsHighlightText
        End Set
    End Property

    ''' <summary>
    ''' While m_objPutValue is Nothing the getter returns ""; otherwise it returns m_Text parsed and
    ''' turned back into text, so "1,234." reads as "1234.0". The setter parses; empty, Nothing or
    ''' unparsable input clears the value. ShowText then redraws and clears again if the number is
    ''' outside MinValue to MaxValue.
    ''' </summary>
    <Category("XCOM025C01 Property") _
        , Description("コントロール内の入力文字のみを設定します。") _
        , Browsable(True) _
        , [ReadOnly](False) _
        , DesignOnly(False) _
        , DefaultValue(0)> _
        Public Property Value() As String
        Get
            Dim strValue As String = ""
            If Not m_objPutValue Is Nothing Then
                strValue = getDecimalValue(m_Text).ToString
            Else
                strValue = ""
            End If
            Return strValue
        End Get
        Set(ByVal Value As String)
            Try
                If Value Is Nothing Or Value = "" Then
                    Me.m_nValue = 0
                    Me.m_Text = ""
                    Me.m_objPutValue = Nothing
                Else
                    Try
                        Me.m_objPutValue = Value
                        Me.m_nValue = Decimal.Parse(Value)
                        Me.m_Text = Value
                    Catch
                        Me.m_nValue = 0
                        Me.m_Text = ""
                        Me.m_objPutValue = Nothing
                    End Try
                End If
                ' If ShowText throws, the outer Catch swallows the exception and C01_Value keeps
                ' its old content.
                Call ShowText()
                m_PropValue.C01_Value = Me.m_Text
            Catch ex As Exception
            End Try
        End Set
    End Property


    'RWProperty XPropValueプロパティに渡す属性 
    Private Sub setDialogProperty(ByVal value As RWProperty)
        ' Applies a confirmed dialog's settings: the object becomes m_PropValue and is marked
        ' Cancel, so assigning it again through XPropValue does nothing. Each setting that differs
        ' then goes through its own property setter.
        Dim strValue As String = ""
        Try
            m_PropValue = value 'RWProperty値を渡す"
            m_PropValue.DialogResult = RWProperty.geDialogResult.gnCancel
            ' Captured before the setters run, because the Format, MinValue and MaxValue setters
            ' each clear Value, and that writes "" into C01_Value of this same object.
            strValue = Me.m_PropValue.C01_Value

            ' Only differing settings are applied, since the Format, MinValue and MaxValue setters
            ' clear the shown value as a side effect.
            If Me.m_PropValue.C01_Format <> Me.m_CustomFormat Then '数値の入力書式
                Me.Format = Me.m_PropValue.C01_Format
            End If
            If Me.m_PropValue.C01_DisplayFormat <> Me.m_DisplayFormat Then '数値の表示書式
                Me.DisplayFormat = Me.m_PropValue.C01_DisplayFormat
            End If
            If Me.m_PropValue.C01_HighlightText <> Me.m_IsHighlightText Then 'フォーカス時に全選択プロパティ
                Me.HighlightText = Me.m_PropValue.C01_HighlightText
            End If
            If Me.m_PropValue.C01_ClipMode <> m_ClipModeType Then 'データをクリップボードにコピーする方法
                Me.ClipMode = Me.m_PropValue.C01_ClipMode
            End If
            If Me.m_PropValue.C01_ShowContextMenu <> Me.m_IsShowContextMenu Then 'コンテキストメニュー表示するかを保持"
                Me.ShowContextMenu = Me.m_PropValue.C01_ShowContextMenu
            End If
            If Me.m_PropValue.C01_MinValue <> Me.m_nMinValue Then '最小値
                Me.MinValue = Me.m_PropValue.C01_MinValue
            End If
            If Me.m_PropValue.C01_MaxValue <> Me.m_nMaxValue Then '最大値
                Me.MaxValue = Me.m_PropValue.C01_MaxValue
            End If
            ' Restores the captured value, now parsed and shown under the new format and limits.
            Me.Value = strValue
        Catch ex As Exception


        End Try
    End Sub
    ''' <summary>
    ''' The getter returns what the box shows, formatted. The setter goes through Value, so
    ''' assigning "abc" empties the control and assigning a number formats it.
    ''' </summary>
    <Category("XCOM025C01 Property") _
    , Description("コントロール内の入力文字のみを設定します。") _
    , Browsable(True) _
    , [ReadOnly](False) _
    , DesignOnly(False) _
    , DefaultValue(0)> _
    Public Shadows Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            Try
                Me.Value = Value
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' m_Text formatted with the input Format whatever the focus; any parse or format error yields
    ''' "".
    ''' </summary>
    <Category("XCOM025C01 Property") _
    , Description("コントロール内の入力文字のみを設定します。") _
    , Browsable(False) _
    , [ReadOnly](False) _
    , DesignOnly(False) _
    , DefaultValue(0)> _
    Public ReadOnly Property FormatTextValue() As String
        Get
            Dim nDecimalValue As Decimal = Nothing
            Dim strFormatValue As String = ""
            Try
                nDecimalValue = Me.getDecimalValue(Me.m_Text)
                strFormatValue = Me.getFormatString(nDecimalValue, Me.m_CustomFormat)
            Catch ex As Exception

            End Try
            Return strFormatValue
        End Get
    End Property
    ''' <summary>
    ''' Setting either limit clears the current value and the shown text, so limits must be set
    ''' before Value; setDialogProperty keeps this order by restoring the value last.
    ''' </summary>
    <Category("XCOM025C01 Property") _
        , Description("入力可能な数値の最小値を設定します。") _
        , Browsable(True) _
        , [ReadOnly](False) _
        , DesignOnly(False) _
        , DefaultValue(-99999)> _
        Public Property MinValue() As Decimal
        Get
            Return Me.m_nMinValue
        End Get
        Set(ByVal Value As Decimal)
            Me.m_nMinValue = Value
            '入力すると再描写にする
            Me.Value = ""
            MyBase.Text = ""
            m_PropValue.C01_MinValue = Me.m_nMinValue
        End Set
    End Property

    <Category("XCOM025C01 Property") _
        , Description("入力可能な数値の最大値を設定します。") _
        , Browsable(True) _
        , [ReadOnly](False) _
        , DesignOnly(False) _
        , DefaultValue(99999)> _
    Public Property MaxValue() As Decimal
        Get
            Return Me.m_nMaxValue
        End Get
        Set(ByVal Value As Decimal)
            ' Clears the value and the box just as MinValue does.
            Me.m_nMaxValue = Value
            '入力すると再描写にする
            Me.Value = ""
            MyBase.Text = ""
            m_PropValue.C01_MaxValue = Me.m_nMaxValue
        End Set
    End Property

    ''' <summary>
    ''' The getter turns a Nothing format into "". In the setter, FormatCheck returns "" when the
    ''' format has a character outside m_TextMaskArr, but only at design time does that stop the
    ''' assignment with a message. A stored format resets the digit counts and the base length
    ''' limit, and clears the value.
    ''' </summary>
    <Category("XCOM025C01 Property") _
        , Description("数値の入力書式を設定します。") _
        , Browsable(True) _
        , [ReadOnly](False) _
        , DesignOnly(False) _
        , DefaultValue("")> _
        Public Property Format() As String
        Get
            Me.m_CustomFormat = IIf(Me.m_CustomFormat Is Nothing, "", Me.m_CustomFormat)
            Return Me.m_CustomFormat
        End Get
        Set(ByVal Value As String)
            Dim strValue As String = ""
            Try
                strValue = FormatCheck(Value)
                If Me.DesignMode = True Then
                    '入力書式にエラーがないかチェック"
                    If strValue = "" And Value IsNot Nothing And Value <> "" Then
                        Dim strMSG As String = "数値の入力書式に誤りがあります。"
                        MessageBoxShow(strMSG, "Formatプロパティ")
                        Return
                    End If
                End If


                ' Trimmed before use; e.g. "#,###.##" then gives digit counts of 4 and 2 and a
                ' base MaxLength of 9.
                Me.m_CustomFormat = Trim(IIf(Value Is Nothing, "", Value))
                m_PropValue.C01_Format = Me.m_CustomFormat
                '入力書式の整数部分と小数部分の桁数長を取得"
                Call getDecimalPlace(Me.m_CustomFormat, Me.m_nNumberPlace, Me.m_nDecimalPlace)
                '入力書式とAltキーを押されても入力できないようにする
                MyBase.MaxLength = Me.m_CustomFormat.Length + 1
                'MaxLengthをプラスする1は負数がある
                '入力すると再描写にする
                Me.Value = ""
                MyBase.Text = ""

            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Used when the box is unfocused or being left; ShowText falls back to Format when this is
    ''' empty. Unlike Format, it is not passed through FormatCheck.
    ''' </summary>
    <Category("XCOM025C01 Property") _
         , Description("数値の表示書式を設定します。") _
         , Browsable(True) _
         , [ReadOnly](False) _
         , DesignOnly(False) _
         , DefaultValue("")> _
         Public Property DisplayFormat() As String
        Get
            If Me.m_DisplayFormat Is Nothing Then
                Me.m_DisplayFormat = ""
            End If
            Return Me.m_DisplayFormat
        End Get
        Set(ByVal Value As String)
            Me.m_DisplayFormat = Value
            m_PropValue.C01_DisplayFormat = Me.m_DisplayFormat
        End Set
    End Property
    ''' <summary>
    ''' Looks only at m_Text being Nothing or blank, not at m_objPutValue, so a cleared value and a
    ''' value emptied by EditText both read as null.
    ''' </summary>
    <Category("XCOM025C01 Property") _
        , Description("Valueプロパティが入力されているかどうかを参照します") _
        , Browsable(False) _
        , [ReadOnly](True) _
        , DesignOnly(False) _
        > _
        Public ReadOnly Property ValueIsNull() As Boolean
        Get
            If Me.m_Text Is Nothing Then
                Return True
            Else
                If Me.m_Text.Trim.Length = 0 Then
                    Return True
                End If
            End If
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Only stored; the new colour shows the next time changeTextColor runs for text holding a
    ''' minus.
    ''' </summary>
    <Category("XCOM025C01 Property") _
        , Description("負数の表示色を設定します。") _
        , DefaultValue(GetType(System.Drawing.Color), "WindowText")> _
        Public Property NegativeColor() As Color
        Get
            Return Me.m_MinusForeColor
        End Get
        Set(ByVal Value As Color)
            Me.m_MinusForeColor = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the stored normal colour, not the colour currently painted, which may be
    ''' NegativeColor or DarkGray.
    ''' </summary>
    <Category("XCOM025C01 Property") _
        , Description("テキストを表示する前景色を設定します。") _
        , DefaultValue(GetType(System.Drawing.Color), "WindowText") _
        > _
        Public Shadows Property ForeColor() As Color
        Get
            Return Me.m_DefaultValueColor
        End Get
        Set(ByVal Value As Color)
            ' Kept apart from the base ForeColor, which changeTextColor and WndProc repaint for
            ' negative and disabled states; this is the colour they restore.
            Me.m_DefaultValueColor = Value
            MyBase.ForeColor = Value
        End Set
    End Property


    'ClipModeプロパティ'データをクリップボードにコピーする方法'
    <Category("XCOM025C01 Property") _
        , Description("データをクリップボードにコピーする方法を設定します。デフォルトは、リテラル文字列を含む(gnExcludeLiterals)です。") _
        > _
    Property ClipMode() As geClipMode
        Get
            Return Me.m_ClipModeType
        End Get
        Set(ByVal Value As geClipMode)
            ' Only CopyClipBoard reads this: gnExcludeLiterals strips commas from the copied text,
            ' and gnIncludeLiterals copies it as shown.
            Me.m_ClipModeType = Value
            m_PropValue.C01_ClipMode = Me.m_ClipModeType
        End Set
    End Property

    <Category("XCOM025C01 Property") _
        , Description("コンテキストメニューを表示するかどうかを指定します。") _
        > _
        Public Property ShowContextMenu() As Boolean
        Get
            Return Me.m_IsShowContextMenu
        End Get
        Set(ByVal Value As Boolean)
            ' When False, mContextMenu_Opening cancels every opening of the menu.
            Me.m_IsShowContextMenu = Value
            m_PropValue.C01_ShowContextMenu = Me.m_IsShowContextMenu
        End Set
    End Property

    <Category("XCOM025C01 Property") _
        , Description("有効・無効プロパティが設定された場合、親コンテナの色を使用するかを設定します。") _
        , Browsable(False) _
        , [ReadOnly](False) _
        , DesignOnly(False) _
        > _
        Public Overloads Property OwnerEnabledColor() As Boolean
        Get
            Return Me.m_IsOwnerEnabledColor
        End Get
        Set(ByVal Value As Boolean)
            Try
                ' Read by WndProc when the control is disabled.
                Me.m_IsOwnerEnabledColor = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    <Category("XCOM025C01 Property") _
        , Description("プロパティ値の設定を行います。") _
        , Browsable(True) _
        , [ReadOnly](False) _
        , DesignOnly(True)> _
        Public Property XPropValue() As RWProperty
        Get
            ' Returns the shared object itself. Changes made through it reach the mirror but not
            ' this control's properties until the object comes back with gnOK.
            Return Me.m_PropValue
        End Get
        Set(ByVal Value As RWProperty)
            Try
                If Value IsNot Nothing Then
                    ' Only an object marked gnOK is applied; setDialogProperty then marks it
                    ' gnCancel.
                    If Value.DialogResult = RWProperty.geDialogResult.gnOK Then
                        Call setDialogProperty(Value)
                    End If
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property
#End Region

#End Region

#Region "TextBoxイベント"


    '有効・無効が切り替わった時の文字色の処理
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Enabling restores the normal colour and then passes the message on. Disabling paints
        ' DarkGray when OwnerEnabledColor is set, and that message is not passed to the base
        ' WndProc.
        If m.Msg = m_CONST_WM_ENABLE Then
            If m.WParam.ToInt32 = m_CONST_WM_PARAM_TRUE Then
                If Not MyBase.ForeColor = m_DefaultValueColor Then
                    MyBase.ForeColor = m_DefaultValueColor
                End If
                MyBase.WndProc(m)
            Else
                If (Me.m_IsOwnerEnabledColor = True) Then
                    MyBase.ForeColor = System.Drawing.Color.DarkGray
                End If
            End If
            Exit Sub
        End If
        MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)

        MyBase.OnMouseUp(e)
        ' m_IsMouseTextFocus records that a click has already selected everything. The first click
        ' into the box selects all unless the user dragged a selection, and later clicks can then
        ' place the caret.
        Try
            'フォーカスの選択状態を保持するようにする
            If Me.m_IsHighlightText Then
                '選択解除されていて、選択を行ったとき
                If Me.m_IsMouseTextFocus = False AndAlso Me.SelectionLength = 0 Then
                    Me.SelectAll()
                    Me.SelectAll()
                    Me.m_IsMouseTextFocus = True
                End If
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        Try
            ' A box that is already focused or holds a selection counts as already selected, so
            ' clicking into it does not select all again.
            If Me.Focused = False And Me.SelectionLength = 0 Then
                Me.m_IsMouseTextFocus = False '選択解除
            Else
                Me.m_IsMouseTextFocus = True '選択
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        Try
            ' Leaving with HighlightText on resets the flag; OnMouseEnter recomputes it on return.
            If Me.m_IsHighlightText Then
                '一度クリックされて選択状態のとき
                Me.m_IsMouseTextFocus = False '選択解除
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        MyBase.OnLeave(e)
        Try
            Me.m_IsMouseTextFocus = False '選択解除
            ' The shown text, which the user edited, becomes the working text before the redraw.
            ' ShowText(True) forces DisplayFormat, because Focused can still be True while Leave
            ' runs.
            Me.m_Text = Me.Text

            'フォーカスを失ったとき内容を確定"
            Call Me.ShowText(True)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Redraws the working text with the input Format for editing. It then repairs what the format
    ''' drops: a zero before a bare point, a lone minus, and a 0 that a "#" format turns into "".
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)
        Dim nDecimalValue As Decimal = Nothing
        Dim strFormatValue As String = ""
        Try

            '入力モードの書式で数値を保持していれば書式形式で表示する
            nDecimalValue = Me.getDecimalValue(Me.m_Text)
            '入力書式を取得"
            strFormatValue = getFormatString(nDecimalValue, Me.m_CustomFormat)
            '数値書式で小数点を含む場合
            If strFormatValue.Length <> 0 And Me.m_nNumberPlace <> 0 And Me.m_nDecimalPlace <> 0 Then
                '書式で小数点の入力が無い場合テキストに小数点を表示
                If Mid(strFormatValue, 1, 1) = Me.m_CONSTsPriod Then
                    ' e.g. Format "#.#" renders 0.5 as ".5", which becomes "0.5".
                    strFormatValue = Me.m_CONSTsZero & strFormatValue
                End If
                '書式で小数点の入力が無い場合テキストに小数点を表示マイナス記号があった場合「0」を挿入する
                If Mid(strFormatValue, 1, 2) = "-." Then
                    '「-.」を取り除く
                    strFormatValue = strFormatValue.Replace("-.", "")
                    ' e.g. "-.5" becomes "5" and then "-0.5".
                    strFormatValue = "-0." & strFormatValue
                End If
            End If

            'マイナス記号だけの場合はそのまま値としてセット"
            If strFormatValue.Length = 0 And Me.m_Text = Me.m_CONSTsMinusSign Then
                ' A lone minus parses as 0, which a "#,###" format renders as "", so the minus
                ' itself is kept and coloured as negative.
                strFormatValue = Me.m_Text
                Me.changeTextColor(strFormatValue)
            End If


            '0の場合書式のクリアの防止"
            If (Me.m_Text = "0" Or Me.m_Text = "0.0") And strFormatValue.Length = 0 Then
                ' A typed 0 that the format rendered as "" is shown as typed.
                strFormatValue = Me.m_Text
            End If
            'Valueプロパティが未設定ではformatStringを表示しない"
            If Me.m_objPutValue Is Nothing Then
                ' A box with no value stays empty even though m_Text parses as 0.
                strFormatValue = ""
            End If
            MyBase.Text = strFormatValue
            If Me.m_IsHighlightText = True Then
                Me.SelectAll()
                Me.SelectAll()
            Else
                Me.SelectionStart = MyBase.TextLength
                MyBase.SelectionLength = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every accepted character is applied here, and e.Handled is set so the base control never
    ''' inserts it. Only digits, minus and point are accepted, full-width forms included, and
    ''' everything else is swallowed. Formats with a point hand the key to EditDecimalChar;
    ''' whole-number formats rebuild and reformat the text.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '入力可能文字
        ' At design time keys are ignored entirely, before the base handler runs.
        If Me.DesignMode = True Then
            Exit Sub
        End If

        Try
            '基本クラスのKeyPressイベント呼び出し
            MyBase.OnKeyPress(e)

            'コントロールキーが押されているときに実行する場合"
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                'KEYcodeを取得できないためASCコードを利用する
                'Ascコード32未満は制御文字
                Dim nAscKey As Integer = 0
                Try
                    nAscKey = Asc(e.KeyChar)
                Catch
                    '変換不可の場合「0」のまま"
                End Try

                ' Ctrl with a letter arrives as a code below 32, e.g. Ctrl+C as 3. OnKeyDown runs
                ' the Ctrl+X, C, V and A shortcuts itself, and any such code is dropped here.
                If nAscKey < 32 Then
                    e.Handled = True
                    e.KeyChar = vbNullChar
                    Exit Sub
                End If
            End If
            'ReadOnlyプロパティであればすべてのキーを無効する"
            If Me.ReadOnly = True Then
                e.KeyChar = vbNullChar
                e.Handled = True
                Exit Sub
            End If

            ' StrConv with vbNarrow maps full-width minus and point to their narrow forms so they
            ' match the constants. Char.IsDigit already accepts full-width digits, which are then
            ' inserted in narrow form.
            Dim strKeypressChar As String = StrConv(CStr(e.KeyChar), vbNarrow)
            '入力可能な文字はマイナスあるいは数字若しくは小数点の場合
            If (Char.IsDigit(e.KeyChar) Or strKeypressChar = Me.m_CONSTsMinusSign Or strKeypressChar = Me.m_CONSTsPriod) Then
                ' With everything selected the box is emptied first, so the key replaces the whole
                ' text.
                If MyBase.SelectedText = Me.Text Then '(全て選択しているとき)
                    Me.EditText = ""
                End If
                Me.m_Text = MyBase.Text
                Dim bIsCannotInputError As Boolean = False
                ' 1-based position of the point in Format, 0 when it has none; a positive value
                ' sends the key to EditDecimalChar below.
                Dim nDecPosition As Integer = InStr(Me.m_CustomFormat, Me.m_CONSTsPriod)
                If strKeypressChar = Me.m_CONSTsPriod And nDecPosition < 0 Then
                    'エラー（入力不可）
                    e.Handled = True
                    Exit Sub
                End If
                'セレクトしているかどうか

                Dim nSelPosition As Integer = SelectionStart
                If MyBase.SelectionLength > 0 Then
                    '選択を解除後、選択している文字を削除"
                    Call DeleteSelTxt(Me.m_Text)
                End If
                '小数点以下を入力する場合
                If nDecPosition > 0 Then
                    ' EditDecimalChar edits the box's own text at the caret, so the text without the
                    ' selection goes into the box first, with the caret where the selection began and
                    ' nothing selected, and the key replaces the selection.
                    If MyBase.SelectionLength > 0 Then
                        Me.EditText = Me.m_Text
                        SelectionStart = nSelPosition
                        MyBase.SelectionLength = 0
                    End If
                    Call EditDecimalChar(CChar(strKeypressChar), nDecPosition)

                    '選択されている位置を入力した時の「+1」にする"
                    nSelPosition = nSelPosition + 1

                    ' The caret moves one past where the key went, but never beyond the end of the
                    ' text, e.g. when a key at the end was rejected.
                    If Me.TextLength < nSelPosition Then
                        nSelPosition = Me.TextLength
                    End If
                    'カーソル位置をコントロール内のテキスト数以上にはしない"
                    SelectionStart = nSelPosition
                Else
                    '小数点は入力しません
                    If strKeypressChar = Me.m_CONSTsPriod Then
                        e.Handled = True
                        Exit Sub
                    End If
                    ' This path works on values: a minus negates the current number, so "1,234"
                    ' becomes "-1234", and 0 becomes "-0" so the sign can be typed first.
                    Dim nCurrentValue As Decimal = Me.getDecimalValue(Me.m_Text)
                    Dim strInputText As String = ""
                    'マイナスが入力された場合はマイナス記号を設定"
                    If strKeypressChar = Me.m_CONSTsMinusSign Then
                        If nCurrentValue = 0 Then
                            strInputText = "-0"
                        Else
                            strInputText = nCurrentValue * -1
                        End If
                    Else
                        '文字列にそのまま現在のカーソル位置（選択位置）にキーをインサートする
                        strInputText = Me.m_Text
                        ' A digit goes into m_Text at the caret, e.g. "12" with the caret at 2 and
                        ' key 3 gives "123".
                        strInputText = strInputText.Insert(nSelPosition, strKeypressChar)
                    End If

                    If bIsCannotInputError = False Then
                        ' Checks the length against Format and the range against MinValue to
                        ' MaxValue; a rejected key is not written at this step.
                        bIsCannotInputError = IsValidateError(strInputText)
                    End If
                    '入力可能の場合"
                    If bIsCannotInputError = False Then
                        ' The accepted text is reformatted at once, so separators are regrouped
                        ' after every key, e.g. "1234" shows as "1,234" under "#,###".
                        Me.EditText = Me.getFormatString(Decimal.Parse(strInputText), Me.m_CustomFormat)
                    End If
                    '入力が空のままであれば入力文字をそのまま表示する
                    If Me.EditText = "" And (strKeypressChar = Me.m_CONSTsZero Or strKeypressChar = Me.m_CONSTsMinusSign) Then
                        ' Under a "#" format, 0 and -0 render as "", so a first 0 or minus is
                        ' shown as typed.
                        Me.EditText = strKeypressChar
                    End If
                    'マイナスが入力された場合は文字色を変更
                    If strKeypressChar = Me.m_CONSTsMinusSign Then
                        Me.changeTextColor(Me.Text)
                    End If
                    ' After a whole-number edit the caret always goes to the end, wherever the key
                    ' was typed.
                    SelectionStart = MyBase.TextLength '入力文字の末尾"
                End If

                Me.changeTextColor(Me.EditText) '文字色を変更"
                e.Handled = True '基本メソッドのキープレス処理はキャンセル
            Else
                e.Handled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs the clipboard shortcuts, Enter, Insert, Home, End, Backspace and Delete itself, and
    ''' marks them handled so the base control does not edit the text; other keys, such as the
    ''' arrows, fall through unhandled.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If Me.DesignMode Then
            Exit Sub
        End If
        Try
            MyBase.OnKeyDown(e)
            If e.Shift Then
                If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
                    ' Shift with Left or Right is left to the base control, which extends the
                    ' selection.
                    Exit Sub '左右キーでのShift効果は認める"
                End If
            ElseIf e.Control Then
                If e.KeyCode = Keys.X Then '「Ctrl+X」"
                    'ReadOnlyプロパティであれば「Ctrl+X」は無効
                    If Me.ReadOnly = True Then
                        e.Handled = True
                        Exit Sub
                    End If
                    Call DelCopyClipBoard()
                    e.Handled = True
                    Exit Sub
                End If
                If e.KeyCode = Keys.C Then '「Ctrl+C」
                    Call CopyClipBoard()
                    e.Handled = True
                    Exit Sub
                End If
                If e.KeyCode = Keys.V Then '「Ctrl+V」
                    'ReadOnlyプロパティであれば「Ctrl+V」は無効にする
                    If Me.ReadOnly = True Then
                        e.Handled = True
                        Exit Sub
                    End If
                    Call PasteClipBoard()
                    e.Handled = True
                    Exit Sub
                End If
                If e.KeyCode = Keys.A Then '「Ctrl+A」
                    Me.SelectAll()
                    e.Handled = True
                    Exit Sub
                End If
            End If
            ' In ReadOnly mode Backspace and Delete are swallowed before any deletion.
            If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then

                If Me.ReadOnly = True Then
                    e.Handled = True
                    Exit Sub
                End If
            End If
            If e.KeyCode = Keys.Enter Then
                ' Enter moves focus to the next control by sending a Tab key.
                SendKeys.Send("{TAB}")
                e.Handled = True
                Exit Sub
            End If

            Dim nCursorPosition As Integer = 0
            Dim nDelEndPosition As Integer = 0
            Dim nOldSelPosition As Integer
            Select Case e.KeyCode
                Case Keys.Insert '「Insert」は何もしない
                    e.Handled = True
                Case Keys.Back
                    If Me.ReadOnly = True Then
                        Exit Select
                    End If
                    ' With a selection, Backspace deletes it and the caret returns to where the
                    ' selection began; without one, DeleteText removes the character before the
                    ' caret.
                    If MyBase.SelectionLength > 0 Then
                        'BackSpace
                        nCursorPosition = Me.SelectionStart
                        DeleteText(meDelMode.SelText)
                        Me.SelectionStart = nCursorPosition
                    Else
                        If e.Shift Then
                            'Shift+BackSpace
                            DeleteText(meDelMode.ShiftBackSpace)
                        Else
                            DeleteText(meDelMode.BackSpace)
                        End If
                    End If
                Case Keys.Delete
                    If Me.ReadOnly = True Then
                        Exit Select
                    End If
                    If MyBase.SelectionLength > 0 Then
                        nOldSelPosition = Me.SelectionStart
                        Call DeleteText(meDelMode.SelText)
                        Me.SelectionStart = nOldSelPosition
                    Else
                        If e.Shift Then
                            Call DeleteText(meDelMode.ShiftDelete)
                        ElseIf e.Control Then
                            nDelEndPosition = Me.SelectionStart
                            If nDelEndPosition < Me.TextLength Then
                                Me.SelectionStart = nDelEndPosition
                            End If
                        Else
                            Call DeleteText(meDelMode.Delete)
                        End If
                    End If
                Case Keys.Home
                    Me.SelectionStart = 0
                Case Keys.End
                    Me.SelectionStart = Me.TextLength
                ' Unlisted keys leave before e.Handled is set, so the base control processes them.
                Case Else
                    Exit Sub
            End Select
            e.Handled = True
        Catch ex As Exception
        Finally
        End Try
    End Sub

#End Region

#Region "Private変数"

    ''' <summary>
    ''' Deletes according to nMode, then parses what remains with getDecimalValue and stores it
    ''' through Value, so ShowText regroups separators and checks the range again. Delete removes
    ''' the character at the caret and BackSpace the one before it, each stepping over a comma or
    ''' point. ShiftDelete removes the character before the caret, stepping over a comma only, and
    ''' SelText removes the selection. Exceptions are rethrown to the caller.
    ''' </summary>
    Protected Function DeleteText(ByVal nMode As meDelMode) As Boolean
        'カーソルポジションがMAXで居れば何もしない"
        Try
            Dim strText As String
            Dim nCursor As Integer
            Dim nSelPosition As Integer
            Dim nSelEndPosition As Integer
            nSelEndPosition = MyBase.TextLength
            nSelPosition = Me.SelectionStart
            If nMode = meDelMode.Delete Then
                If Me.SelectionStart = MyBase.TextLength Then
                    Exit Function
                End If
                strText = MyBase.Text
                nCursor = nSelPosition
                ' e.g. "1,234" with the caret at 1 deletes the "2", leaving "1,34", which is
                ' redrawn as "134" under "#,###".
                If strText(nCursor) = Me.m_CONSTsCurency Or strText(nCursor) = Me.m_CONSTsPriod Then
                    nCursor = nCursor + 1
                    If nCursor > nSelEndPosition Then
                        Exit Function
                    End If
                End If
                strText = strText.Remove(nCursor, 1)
                Me.EditText = strText
            ElseIf nMode = meDelMode.BackSpace Then
                If Me.SelectionStart = 0 Then
                    Exit Function
                End If
                nCursor = nSelPosition - 1
                If nCursor < 0 Then
                    nCursor = 0
                End If
                strText = MyBase.Text
                ' e.g. "1,234" with the caret at 2 steps back over the comma and deletes the "1",
                ' leaving ",234", which parses as 234.
                If strText(nCursor) = Me.m_CONSTsCurency Or strText(nCursor) = Me.m_CONSTsPriod Then
                    nCursor = nCursor - 1
                    If nCursor < 0 Then
                        Exit Function
                    End If
                End If
                strText = strText.Remove(nCursor, 1)
                Me.EditText = strText
            ElseIf nMode = meDelMode.ShiftDelete Then
                nSelPosition = Me.SelectionStart - 1
                If nSelPosition < 0 Then
                    Exit Function
                End If
                strText = MyBase.Text
                If strText(nSelPosition) = Me.m_CONSTsCurency Then
                    nSelPosition = nSelPosition - 1
                    If nSelPosition < 0 Then
                        Exit Function
                    End If
                End If
                strText = strText.Remove(nSelPosition, 1)
                Me.EditText = strText
                Me.SelectionStart = nSelPosition
            ElseIf nMode = meDelMode.ShiftBackSpace Then
            ElseIf nMode = meDelMode.SelText Then
                Me.m_Text = MyBase.Text
                Call DeleteSelTxt(Me.m_Text)
                Me.EditText = Me.m_Text
            End If
            ' The remaining text is stored through Value, so a box emptied by deletion holds the
            ' value 0.
            strText = Me.getDecimalValue(MyBase.Text).ToString
            Me.Value = strText
            If nMode = meDelMode.Delete Then
            ElseIf nMode = meDelMode.BackSpace Then
                ' For BackSpace the caret moves back by as many characters as the text shrank,
                ' separators included: "1,234" becoming "234" with the caret at 2 gives 2 minus 2,
                ' so the caret lands at 0.
                nSelEndPosition = nSelEndPosition - MyBase.TextLength
                nSelPosition = nSelPosition - nSelEndPosition
                If nSelPosition < 0 Then
                    nSelPosition = 0
                End If
            ElseIf nMode = meDelMode.ShiftDelete Then
            ElseIf nMode = meDelMode.ShiftBackSpace Then
            End If
            Me.SelectionStart = nSelPosition
            DeleteText = True
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Passed by OnKeyDown and DelCopyClipBoard to select a branch of DeleteText.
    ''' </summary>
    Protected Enum meDelMode As Integer
        ShiftBackSpace = 0 'Shift+BackSpace
        BackSpace = 1 'BackSpace
        ShiftDelete = 2 'ShiftDelete
        Delete = 3 'デリート
        SelText = 4 'セレクト内の文字削除
    End Enum

    ''' <summary>
    ''' Chosen through ClipMode; only CopyClipBoard reads it.
    ''' </summary>
    Public Enum geClipMode As Integer
        gnIncludeLiterals = 0  'リテラル文字列を含む
        gnExcludeLiterals = 1 'リテラル文字列を含まない
    End Enum

    ''' <summary>
    ''' Indexes into m_ContextMenu.Items rather than a plain sequence: 4 is the separator, so
    ''' select-all is 5, and mContextMenu_Opening loops from 0 to meAllSel, disabling the separator
    ''' too.
    ''' </summary>
    Protected Enum meMenu As Integer
        meCut = 0 '切り取り'
        meCopy = 1 'コピー'
        mePaste = 2 '貼り付け'
        meDel = 3 '削除
        meAllSel = 5 '全選択'
    End Enum
    ''' <summary>
    ''' Writes the box, the working text and the value marker together, with no parsing, formatting
    ''' or range check, so callers check first. Any string, even "", marks a value as set.
    ''' </summary>
    Private Property EditText() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
            Me.m_Text = Value
            Me.m_objPutValue = Value
        End Set
    End Property

    '文字列のエディットコントロールに書式を表示する"
    'bIsLostFocus：Leaveイベントで用いる場合ではTrueを設定)"
    Private Sub ShowText(Optional ByVal bIsLostFocus As Boolean = False)
        ' Redraws the box from m_Text. A number outside MinValue to MaxValue clears the value and
        ' the box; otherwise the magnitude is formatted and a "-" is put in front, so a format's
        ' negative section is never used. E.g. m_Text "-1234.5", Format "#,###.#" and
        ' DisplayFormat "#,##0.00", unfocused: 1234.5 becomes "1,234.50" and then "-1,234.50".
        Dim strFormatValue As String = ""
        Dim strNegativeSign As String = ""
        Dim dValue As Decimal = Nothing
        Dim bIsColorRed As Boolean = False
        Try
            dValue = Me.getDecimalValue(Me.m_Text)
            '数値範囲内でない場合"
            If Me.IsValidateError(dValue) Then
                Me.EditText = ""
                Me.m_objPutValue = Nothing
                MyBase.Text = ""
            Else
                '書式を取得マイナスは取り除いておく"
                strFormatValue = dValue.ToString
                If InStr(LTrim(strFormatValue), Me.m_CONSTsMinusSign) > 0 Then
                    strFormatValue = strFormatValue.Replace(Me.m_CONSTsMinusSign, "")
                    strNegativeSign = Me.m_CONSTsMinusSign
                    dValue = Decimal.Parse(strFormatValue)
                End If
                'フォーカス状態で書式をあてはめる"
                If Me.Focused Then
                    If bIsLostFocus Then
                        strFormatValue = getFormatString(dValue, IIf(Not Me.m_DisplayFormat.Length = 0, Me.m_DisplayFormat, Me.m_CustomFormat))
                    Else
                        strFormatValue = getFormatString(dValue, IIf(Not Me.m_CustomFormat.Length = 0, Me.m_CustomFormat, Me.m_DisplayFormat))
                    End If
                Else
                    strFormatValue = getFormatString(dValue, IIf(Not Me.m_DisplayFormat.Length = 0, Me.m_DisplayFormat, Me.m_CustomFormat))
                End If
                '書式をあてはめたものにマイナス符号を追加"
                strFormatValue = strNegativeSign & strFormatValue
                'Valueプロパティが未設定では表示しない"
                If Not Me.m_objPutValue Is Nothing Then
                    ' Only a set value with non-empty working text is shown; otherwise the box
                    ' stays empty whatever the format returned.
                    If Me.m_Text = "" Then
                        MyBase.Text = ""
                    Else
                        MyBase.Text = strFormatValue
                    End If
                Else
                    MyBase.Text = ""
                End If
            End If

            ' A lone minus that renders as "0" or "0.0", as with an empty Format, is shown as "-0"
            ' or "-0.0" when MinValue is below zero.
            If (MyBase.Text = "0" Or MyBase.Text = "0.0") And Me.m_Text = Me.m_CONSTsMinusSign AndAlso Me.MinValue < 0 Then
                MyBase.Text = Me.m_CONSTsMinusSign & MyBase.Text
            End If

            '0のみでマイナス記号が入力されている場合"
            If MyBase.Text = "0" And m_Text = Me.m_CONSTsMinusSign Then
                ' Colours a lone minus shown as "0" as negative, which the minus test in
                ' changeTextColor alone would miss.
                bIsColorRed = True
            End If
            '文字列の色を変更する"
            Me.changeTextColor(MyBase.Text, bIsColorRed)
        Catch ex As Exception
            ' On failure the box and the working text are emptied and the colour reset before
            ' rethrowing; EditText has already cleared m_Text, so the next line writes "".
            Me.EditText = ""
            MyBase.Text = Me.m_Text
            Me.changeTextColor("")
            Throw ex
        End Try
    End Sub

    '文字の色を変更

    Private Sub changeTextColor(ByVal strValue As String, Optional ByVal bIsColorRed As Boolean = False)
        ' A minus anywhere in strValue, or bIsColorRed, paints the base ForeColor with
        ' NegativeColor; otherwise the stored normal colour is restored. The ForeColor property
        ' keeps returning the normal colour either way.
        Try
            If InStr(strValue, Me.m_CONSTsMinusSign) > 0 Or bIsColorRed Then
                MyBase.ForeColor = Me.m_MinusForeColor
            Else
                MyBase.ForeColor = Me.m_DefaultValueColor
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '小数点を含む書式で入力された文字を編集する"
    Private Function EditDecimalChar(ByVal KeyChar As Char, ByVal nDecPoint As Integer) As Boolean
        '小数点の確定'
        Dim nOldSelPosition As Integer = Me.SelectionStart
        ' Applies one key to the box's text at the caret for formats with a point, committing
        ' through EditText only when the result fits, so a rejected key leaves the box untouched.
        ' A minus toggles the sign, and a point is inserted once if the digit counts before and
        ' after it fit Format. A digit is appended, inserted, or overwrites the character at the
        ' caret. nDecPoint is the 1-based position of the point in Format.
        Dim bIsErrorInput As Boolean = False 'インプット際チェック判定'
        Dim bIsMinus As Boolean = False
        Dim strInputText As String = MyBase.Text
        Try
            ' e.g. "12.5" becomes "-12.5" and back again; a lone "-" toggles to "" and an empty
            ' box to "-", both committed without validation.
            If KeyChar = Me.m_CONSTsMinusSign Then
                If InStr(strInputText, Me.m_CONSTsMinusSign) > 0 Then
                    strInputText = Replace(strInputText, Me.m_CONSTsMinusSign, "")
                Else
                    strInputText = CStr(KeyChar) & strInputText
                End If
                If strInputText = "" Or strInputText = Me.m_CONSTsMinusSign Then
                    Me.EditText = strInputText
                    Exit Function
                End If
                If Me.IsValidateError(strInputText) Then
                    Exit Function
                End If
                Me.EditText = strInputText
                Me.changeTextColor(MyBase.Text)
                Exit Function
            End If
            ' Only one point is allowed. e.g. with Format "###.##" (3 and 2), "123" with the caret
            ' at 0 becomes ".123", which has 3 decimals and is rejected.
            If KeyChar = Me.m_CONSTsPriod Then
                If InStr(MyBase.Text, Me.m_CONSTsPriod) > 0 Then
                    bIsErrorInput = True
                    Exit Function
                End If
                strInputText = MyBase.Text
                Try
                    strInputText = strInputText.Insert(nOldSelPosition, CStr(KeyChar))
                Catch
                    strInputText = ""
                    bIsErrorInput = True
                End Try
                If strInputText.Length = 0 Then
                    bIsErrorInput = True
                    Exit Function
                End If
                ' The minus is left out of the count, e.g. "-1.23" counts as 1 and 2.
                Dim strCheckValue As String = Replace(strInputText, Me.m_CONSTsMinusSign, "")
                Dim nInputInt As Integer = 0
                Dim nInputDec As Integer = 0
                '文字列の整数部分と小数部分の桁数を取得'
                Call getDecimalPlace(strCheckValue, nInputInt, nInputDec)
                If nInputInt > Me.m_nNumberPlace Or nInputDec > Me.m_nDecimalPlace Then
                    bIsErrorInput = True
                Else
                    Me.EditText = strInputText
                End If
                Exit Function
            End If
            ' The minus is taken off and the caret index shifted by one, so positions count digits
            ' only; a caret before the minus counts as before the first digit. The minus is put
            ' back before validation.
            If InStr(strInputText, Me.m_CONSTsMinusSign) > 0 Then
                bIsMinus = True
                strInputText = Replace(strInputText, Me.m_CONSTsMinusSign, "")
                nOldSelPosition = Math.Max(nOldSelPosition - 1, 0)
            End If
            ' A caret at the end appends only while the text is shorter than Format. In the
            ' middle, a full-length text is overwritten: Format "##.##" with "12.34", caret 1 and
            ' key 9 gives "19.34", while a shorter "1.3" gets an insert, "19.3".
            If nOldSelPosition = strInputText.Length Then
                If MyBase.Text.Length < Me.m_CustomFormat.Length Then
                    strInputText = strInputText & KeyChar
                End If
            Else
                If MyBase.Text.Length = Me.m_CustomFormat.Length Then
                    Mid(strInputText, nOldSelPosition + 1) = CStr(KeyChar)
                Else
                    strInputText = strInputText.Insert(nOldSelPosition, CStr(KeyChar))
                End If
            End If
            
            ' Limits come from the point's position in Format, separators included: "##.##" has
            ' the point at 3, allowing 2 characters before it and 2 after.
            Dim nMaxNumberLength As Integer = nDecPoint - 1
            Dim nMaxDecimalLength As Integer = Me.m_CustomFormat.Length - nDecPoint
            If InStr(strInputText, Me.m_CONSTsPriod) > 0 Then
                Dim checkArr() As String = Split(strInputText, Me.m_CONSTsPriod)
                If checkArr(0).Length > nMaxNumberLength Or checkArr(1).Length > nMaxDecimalLength Then
                    Exit Function
                End If
            Else
                ' Without a point, the whole text counts against the characters allowed before it.
                If strInputText.Length > nMaxNumberLength Then
                    Exit Function
                End If
            End If
            If bIsMinus Then
                strInputText = Me.m_CONSTsMinusSign & strInputText
            End If
            ' The minus is back in place, so MinValue applies to negative input.
            If Not Me.IsValidateError(strInputText) Then
                Me.EditText = strInputText
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    'ClipBoardに押し込むロジック
    Protected Sub CopyClipBoard()
        ' Copies only the selected part of the shown text: a selected "1,234.5" is copied as is
        ' with gnIncludeLiterals and as "1234.5" with gnExcludeLiterals; the minus and the point
        ' are kept either way.
        Try
            Dim strCopyText As String = ""
            strCopyText = MyBase.Text.Substring(Me.SelectionStart, MyBase.SelectionLength)

            'リテラル文字列を含む
            If Me.m_ClipModeType = geClipMode.gnIncludeLiterals Then
                Clipboard.SetDataObject(strCopyText)
                Exit Sub
            End If
            strCopyText = strCopyText.Replace(Me.m_CONSTsCurency, "")
            Clipboard.SetDataObject(strCopyText)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '削除してClipBoardに押し込むロジック
    Protected Sub DelCopyClipBoard()
        ' If copying throws, nothing is deleted; otherwise DeleteText removes the selection and
        ' redraws the value.
        Try
            Call CopyClipBoard()
            'delete Select Char
            DeleteText(meDelMode.SelText)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    'ClipBoardをペーストするロジック
    Protected Sub PasteClipBoard()
        ' Removes the selection from the working text, then inserts the clipboard's digits one by
        ' one at the caret, skipping every other character, and checks the whole result after
        ' each. The first digit that breaks the Format length or the range ends the paste, leaving
        ' the shown text unchanged. e.g. "12" with the caret at 2 and clipboard "3a4" gives
        ' "1234", shown as "1,234" under "#,###".
        Dim iData As IDataObject

        iData = Clipboard.GetDataObject()
        Dim strPaste As String = iData.GetData(DataFormats.Text)
        Dim strInputText As String = ""
        Dim hasError As Boolean = False
        Dim nSelectionStart As Integer

        Dim nSelectionPosition As Integer

        'スタートポイントを取得"
        Try
            nSelectionStart = Me.SelectionStart
            nSelectionPosition = nSelectionStart

            ' In VB comparison "" equals Nothing, so an empty clipboard text also ends the paste
            ' here.
            If strPaste = Nothing Then
                Exit Sub
            End If
            Me.m_Text = MyBase.Text
            Call DeleteSelTxt(Me.m_Text)
            Dim strEditText As String = Me.m_Text
            '文字列に変更があればテキストを更新"
            If strEditText Is Nothing Then
                strEditText = ""
            End If
            nSelectionPosition = nSelectionStart
            Dim i As Integer
            For i = 0 To Math.Max(strPaste.Length - 1, 0) 'ペーストされた文字が数字かを確認"
                If Char.IsDigit(strPaste(i)) Then
                    strEditText = strEditText.Insert(nSelectionPosition, strPaste(i))
                    ' Commas are removed before checking, because the working text holds the
                    ' separators the box showed.
                    strInputText = strEditText.Replace(Me.m_CONSTsCurency, "")
                    hasError = Me.IsValidateError(strInputText)
                    If hasError Then
                        Exit Sub
                    End If
                    nSelectionPosition = nSelectionPosition + 1
                End If
            Next

            ' The result is stored through Value and redrawn. After the loop, i equals the
            ' clipboard text's length, non-digits included, so the caret moves that far from where
            ' the selection began.
            Me.Value = Decimal.Parse(strInputText).ToString
            Me.changeTextColor(MyBase.Text)
            'select Textを確定"
            Me.SelectionStart = nSelectionStart + i
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    '選択されているセグメントを削除し選択を解除する"
    Protected Function DeleteSelTxt(ByRef strText As String) As String
        ' Removes SelectionLength characters from strText at SelectionStart and returns them. The
        ' box's own text and selection stay as they are, so strText must match what the box shows
        ' for the indexes to line up. Nothing happens for an empty strText or a ReadOnly box.
        Dim nSelectionStart As Integer
        Dim strSel As String = ""
        Dim nCurrentPosition As Integer
        Dim strInputText As String = ""
        Try
            strInputText = strText
            If strText = Nothing OrElse Me.ReadOnly Then
                Exit Function
            End If
            'スタートポイントを取得"
            nSelectionStart = Me.SelectionStart

            '選択されている間remove"
            For nCurrentPosition = 0 To MyBase.SelectionLength - 1
                'セグメント保持"
                strSel = strSel & strInputText(nSelectionStart)
                strInputText = strInputText.Remove(nSelectionStart, 1)
            Next
            strText = strInputText
            DeleteSelTxt = strSel
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    '引き渡される数字を返す
    Private Function getDecimalValue(ByVal strValue As String) As Decimal
        ' Turns working text into a number. Empty or Nothing gives 0; otherwise the minus is set
        ' aside, a bare point is padded with zeros, commas are removed, and Decimal.Parse reads
        ' the rest under the current culture. e.g. "-1,234." gives -1234.0, and a lone "-" gives
        ' 0. Parse errors are rethrown.
        Dim strInput As String = strValue
        Dim bIsMinus As Boolean = False
        Dim nDecimalValue As Decimal
        Try
            If strInput Is Nothing Or strInput = "" Then
                nDecimalValue = 0
            Else
                If strInput.IndexOf(Me.m_CONSTsPriod) >= 0 Or InStr(Me.m_CustomFormat, Me.m_CONSTsPriod) >= 0 Then
                    If strInput.IndexOf(Me.m_CONSTsMinusSign) >= 0 Then
                        bIsMinus = True
                        strInput = strInput.Replace(Me.m_CONSTsMinusSign, "")
                    End If
                    If strInput = "" Then
                        strInput = "0.0"
                    Else
                        '小数点の前後に0を補う'
                        If strInput.IndexOf(Me.m_CONSTsPriod) = 0 Then
                            strInput = Me.m_CONSTsZero + strInput
                        End If
                        If strInput.IndexOf(Me.m_CONSTsPriod) = strInput.Length - 1 Then
                            strInput = strInput + Me.m_CONSTsZero
                        End If
                        If bIsMinus Then
                            strInput = Me.m_CONSTsMinusSign + strInput
                        End If
                    End If
                    strInput = Replace(strInput, Me.m_CONSTsCurency, "")
                    If strInput = Me.m_CONSTsMinusSign Then
                        strInput = "-0"
                    End If
                Else
                    'カンマがあればそのカンマを削除
                    strInput = Replace(strInput, Me.m_CONSTsCurency, "")
                    If strInput = Me.m_CONSTsMinusSign Then
                        strInput = "-0"
                    End If
                End If
                nDecimalValue = Decimal.Parse(strInput)
            End If
            getDecimalValue = nDecimalValue
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    '引き渡された数字を書式に沿った文字列に変換して返す
    Private Function getFormatString(ByVal nDecimal As Decimal, ByVal strFormat As String) As String
        ' With no strFormat the number is returned as plain text, and with no Format, strFormat is
        ' applied to the whole value. Otherwise the magnitude is cut to Format's digit counts,
        ' keeping the leading integer digits and the first decimals, and decimals are dropped when
        ' Format has none. The sign is then put back and Strings.Format applies strFormat. The
        ' counts always come from Format, even when strFormat is DisplayFormat. e.g. Format
        ' "#,###.#" and 12.345 give "12.3".
        Dim strFormatValue As String = ""
        Dim strNegativeSign As String = ""
        Dim nDecimalPlace As Integer
        Dim nIntPlace As Integer
        Dim ArrDecimal() As String

        Try

            If strFormat Is Nothing Or strFormat = "" Then
                strFormatValue = CStr(nDecimal)
            ElseIf Me.m_CustomFormat = "" Then
                ' Without Format there are no counts to cut the digits to, so DisplayFormat is
                ' applied to the whole value.
                strFormatValue = Strings.Format(nDecimal, strFormat)
            Else

                'まず数値に変換して、次に書式を適用したものを返す
                strFormatValue = nDecimal.ToString

                If InStr(LTrim(strFormatValue), Me.m_CONSTsMinusSign) > 0 Then
                    strFormatValue = Replace(strFormatValue, Me.m_CONSTsMinusSign, "")
                    strNegativeSign = Me.m_CONSTsMinusSign
                End If

                Call getDecimalPlace(strFormatValue, nIntPlace, nDecimalPlace)
                ArrDecimal = Split(strFormatValue, Me.m_CONSTsPriod)
                ' A value without a point skips the decimal part entirely.
                If ArrDecimal.Length = 1 Then

                    If nIntPlace > Me.m_nNumberPlace Then
                        strFormatValue = Mid(strFormatValue, 1, Me.m_nNumberPlace)
                    Else
                        strFormatValue = ArrDecimal(0)
                    End If
                Else

                    If nIntPlace > Me.m_nNumberPlace Then
                        strFormatValue = Mid(ArrDecimal(0), 1, Me.m_nNumberPlace)
                    Else
                        strFormatValue = ArrDecimal(0)
                    End If

                    If Me.m_nDecimalPlace <> 0 Then
                        If nDecimalPlace > Me.m_nDecimalPlace Then
                            strFormatValue = strFormatValue & Me.m_CONSTsPriod & Mid(ArrDecimal(1), 1, Me.m_nDecimalPlace)
                        Else
                            strFormatValue = strFormatValue & Me.m_CONSTsPriod & ArrDecimal(1)
                        End If
                    End If
                End If

                strFormatValue = strNegativeSign & strFormatValue
                strFormatValue = Strings.Format(Decimal.Parse(strFormatValue), strFormat)
            End If
            getFormatString = strFormatValue
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    '入力された文字が数値の範囲内にあるかチェックする
    Private Function IsValidateError(ByVal strDecimal As String) As Boolean
        ' Returns True when strDecimal is rejected: its form under Format, minus not counted, is
        ' longer than Format, or it lies outside MinValue to MaxValue. e.g. with MaxValue 99999,
        ' "100000" is rejected. Text that Decimal.Parse cannot read throws instead of returning
        ' True.
        Dim nCurrentLen As Integer

        Dim bReturnValue As Boolean = False
        Try
            Dim strFormatValue As String = Me.getFormatString(Decimal.Parse(strDecimal), Me.m_CustomFormat) '数値に変換後、書式を適用し長さを判定
            nCurrentLen = strFormatValue.Length
            ' Only the presence of a minus is tested, and one character is taken off for it, since
            ' Format itself has no place for the sign.
            If InStr(strFormatValue, Me.m_CONSTsMinusSign) > 0 Then
                nCurrentLen = nCurrentLen - 1
            End If

            If Me.m_CustomFormat IsNot Nothing AndAlso Me.m_CustomFormat <> "" Then
                If Me.m_CustomFormat.Length < nCurrentLen Then
                    bReturnValue = True
                End If
            End If

            '入力した数値が最大値を越えているまたは最小値より小さい場合は終了"
            If Not bReturnValue Then
                If Decimal.Parse(strDecimal) < Me.m_nMinValue Then
                    bReturnValue = True
                End If
            End If
            'Boundary Scope Check（範囲外エラーチェック）"
            If Not bReturnValue Then
                If Decimal.Parse(strDecimal) > Me.m_nMaxValue Then
                    bReturnValue = True
                End If
            End If
            IsValidateError = bReturnValue
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    '入力された文字列より整数部分と小数部分の桁数を返す
    Private Sub getDecimalPlace(ByVal strValue As String, ByRef nNumberPlace As Integer, ByRef nDecimalPlace As Integer)
        ' Counts characters, not digits, before and after the first point, leaving out commas; a
        ' minus would be counted, so getFormatString and EditDecimalChar strip it first. e.g.
        ' "#,##0.00" gives 4 and 2, and "123" gives 3 and 0. After a second point, only the part
        ' between the first two points counts as decimals.
        Dim nDecimalStartPosition As Integer ' Integer 小数点開始アクタ位置
        Dim strSourceValue() As String = Nothing
        Try
            nNumberPlace = 0 '整数部分の桁数長を初期化
            nDecimalPlace = 0 '小数部分の桁数長を初期化
            nDecimalStartPosition = InStr(strValue, Me.m_CONSTsPriod) '小数点の位置を取得

            If nDecimalStartPosition <= 0 Then '小数点がなければ整数部分の桁数長のみ"
                nNumberPlace = strValue.Replace(Me.m_CONSTsCurency, "").Length
                Exit Sub
            End If
            '小数点以下の数字があれば整数部分と小数部分の桁数を返す"
            strSourceValue = Split(strValue, Me.m_CONSTsPriod) '小数点で分割した文字列を代入
            nNumberPlace = strSourceValue(0).Replace(Me.m_CONSTsCurency, "").Length
            nDecimalPlace = strSourceValue(1).Replace(Me.m_CONSTsCurency, "").Length
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '引き渡された書式のフォーマットをチェックする
    Private Function FormatCheck(ByVal strValue As String) As String
        ' Returns the format unchanged when every character is in m_TextMaskArr, otherwise "";
        ' Nothing comes back as Nothing and "" as "". e.g. "#,##0.00" passes and "#,##0.00;"
        ' fails.
        Dim bIsCheckError As Boolean = False
        FormatCheck = strValue
        Try
            If strValue Is Nothing Then
                Exit Function
            End If
            For Each c As String In strValue
                bIsCheckError = True
                For Each n As String In Me.m_TextMaskArr
                    If c = n Then '定数m_TextMaskArrかどうかチェックを行う"
                        bIsCheckError = False
                    End If
                Next
                If bIsCheckError Then
                    FormatCheck = ""
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Shows strMsg with an exclamation icon; the Format setter uses it at design time.
    ''' </summary>
    Protected Sub MessageBoxShow(ByRef strMsg As String, ByVal strTitle As String)
        Try
            MsgBox(strMsg, MsgBoxStyle.Exclamation, strTitle)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Every opening is cancelled unless ShowContextMenu is set. Otherwise all items, the separator
    ''' included, are disabled and then re-enabled by state: cut, copy and delete with a selection,
    ''' paste when the clipboard holds text, and select-all when some text is not yet selected.
    ''' ReadOnly is not considered here; the click handler checks it.
    ''' </summary>
    Private Sub mContextMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles m_ContextMenu.Opening
        Dim iData As IDataObject = Clipboard.GetDataObject()
        ' Under Mono an empty clipboard gives no data object.
        Dim strPaste As String = iData?.GetData(DataFormats.Text)
        Dim i As Integer
        Try
            If m_IsShowContextMenu = False Then
                e.Cancel = True
                Exit Sub
            End If
            For i = 0 To meMenu.meAllSel
                m_ContextMenu.Items(i).Enabled = False
            Next
            If Not Me.SelectionLength = 0 Then
                m_ContextMenu.Items(meMenu.meCut).Enabled = True
                m_ContextMenu.Items(meMenu.meCopy).Enabled = True
                m_ContextMenu.Items(meMenu.meDel).Enabled = True
            End If
            If Not strPaste Is Nothing Then
                m_ContextMenu.Items(meMenu.mePaste).Enabled = True
            End If

            If Not Me.TextLength = 0 Then
                If Me.SelectionLength <> Me.TextLength Then
                    m_ContextMenu.Items(meMenu.meAllSel).Enabled = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Dispatches by the clicked item's caption, and cut, paste and delete do nothing on a ReadOnly
    ''' box. Delete removes the selection and writes the rest through EditText directly, so unlike
    ''' keyboard deletion it is not parsed again or regrouped.
    ''' </summary>
    Private Sub mContextMenu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles m_ContextMenu.ItemClicked
        Dim strText As String = ""
        Dim strClickedText As String
        Try
            strClickedText = e.ClickedItem.Text()

            Select Case strClickedText
                Case Me.m_CONSTsCut
                    If Me.ReadOnly = True Then
                        Exit Sub
                    End If
                    Call DelCopyClipBoard()
                Case Me.m_CONSTsCopy
                    Call CopyClipBoard()
                Case Me.m_CONSTsPaste
                    If Me.ReadOnly = True Then
                        Exit Sub
                    End If
                    Call PasteClipBoard()
                Case Me.m_CONSTsDel
                    If Me.ReadOnly = True Then
                        Exit Sub
                    End If
                    strText = MyBase.Text
                    Call DeleteSelTxt(strText)
                    Me.EditText = strText
                Case Me.m_CONSTsAllSel
                    Call Me.SelectAll()
            End Select
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
