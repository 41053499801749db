' Holds the settings for three kinds of input control, chosen by CntlType: number settings under
' C01, text settings under C02 and mask settings under C03. The Editor attribute tells a
' design-time property grid to use RWPropertyUIEditor when it edits a value of this type.
' DialogResult records how the editor window was closed, and a caller reads it after the window
' returns. Every property is a plain get and set over a protected field, with no checks and no
' links between fields. Dispose only sets a flag.
Option Strict Off
Option Explicit On

Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Exception
Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' A PropertyGrid finds RWPropertyUIEditor through this attribute, so renaming or moving that
''' editor class means updating the GetType reference here.
''' </summary>
<System.ComponentModel.Editor(GetType(RWPropertyUIEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Class RWProperty
    Implements IDisposable
#Region "System.IDisposable implement"
    ''' <summary>
    ''' Set to True by the first Dispose call, so the release block runs at most once even if
    ''' Dispose is called again.
    ''' </summary>
    Protected mbDisposed As Boolean = False

    ''' <summary>
    ''' The release block is empty, so disposing now only flips mbDisposed. A derived class that
    ''' overrides this should call the base version so that the flag still gets set.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal bDisposing As Boolean)
        If mbDisposed = False Then
            '-----------------------
            '个人要释放的擦屁股代码
            '-----------------------
        End If
        mbDisposed = True
    End Sub

    Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' No finalizer is declared here. The call only matters if a derived class adds one, and it
        ' stops that finalizer from running after an explicit Dispose.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    '使用者可以在此增加除原有属性窗口外的自己的属性的程序代码
    Public Enum geCntlType As Integer
        glNumber = 0             'Control class is Global::Galvito.Window.Forms.RWNumber
        glText = 1               'Control class is Global::Galvito.Window.Forms.RWText
        glMask = 2               'Control class is Global::Galvito.Window.Forms.RWMask
    End Enum

    '控件添加的属性,各属性依次查找
    Protected m_nCntlType As geCntlType = geCntlType.glNumber     '控件的类型

    ''' <summary>
    ''' This is the only constructor, so every instance must be given a control type when it is
    ''' created.
    ''' </summary>
    Public Sub New(ByVal nType As geCntlType)
        Try
            m_nCntlType = nType
        Catch ex As Exception
            Throw (ex)
        Finally
        End Try
    End Sub

    '控件类型
    Public Property CntlType() As geCntlType
        Get
            Return m_nCntlType
        End Get
        Set(ByVal Value As geCntlType)
            ' Switching the type does not reset any group's fields, so C01, C02 and C03 values all
            ' stay as they were when CntlType changes.
            m_nCntlType = Value
        End Set
    End Property

    ''  PropEditorWindow 窗体退出时的代码
    Public Enum geDialogResult As Integer
        ''' <summary>
        ''' DialogResult is stored as a plain Int32, so compare it with CInt(geDialogResult.gnOK) or
        ''' CInt(geDialogResult.gnCancel). Its default of 0 matches neither value, which means no
        ''' result has been recorded yet.
        ''' </summary>
        gnOK = 1
        gnCancel = 2
    End Enum
    Protected m_DialogResult As Int32
    Public Property DialogResult() As Int32
        Get
            Return m_DialogResult
        End Get
        Set(ByVal Value As Int32)
            m_DialogResult = Value
        End Set
    End Property

    '01
    Protected m_C01_CustomFormat As String = ""
    Protected m_C01_DisplayFormat As String = ""
    ''' <summary>
    ''' The default range is -99999 to 99999. Neither setter checks that MinValue stays at or below
    ''' MaxValue.
    ''' </summary>
    Protected m_C01_MinValue As Decimal = -99999
    Protected m_C01_MaxValue As Decimal = 99999
    ''' <summary>
    ''' The value is kept as a String, not a Decimal, so nothing here holds it inside the Min and
    ''' Max range.
    ''' </summary>
    Protected m_C01_Value As String = ""
    Protected m_C01_IsHighlightText As Boolean = True
    ''' <summary>
    ''' With no initializer this starts at 0, the same start value as m_C03_ClipModeType.
    ''' </summary>
    Protected m_C01_ClipModeType As Int32
    Protected m_C01_IsShowContextMenu As Boolean = False
    '02
    Protected m_C02_CustomMask As String
    Protected m_C02_IsHighlightText As Boolean = True
    Protected m_C02_IsAllowSpace As Boolean = True
    ''' <summary>
    ''' Starts at 50. Zero or negative values are stored as given.
    ''' </summary>
    Protected m_C02_MaxLength As Int32 = 50
    Protected m_C02_IsLengthAsByte As Boolean = False
    Protected m_C02_IsShowContextMenu As Boolean = False
    ''' <summary>
    ''' With no initializer this starts at the enum's zero value, ImeMode.NoControl. m_C03_ImeMode
    ''' starts the same way.
    ''' </summary>
    Protected m_C02_ImeMode As ImeMode
    ''' <summary>
    ''' Starts at 1, while m_C02_ImeMode starts at ImeMode's zero value.
    ''' </summary>
    Protected m_C02_ImeStatus As Int32 = 1
    Protected m_C02_Text As String
    '03  
    Protected m_C03_sMaskFomat As String = ""
    ''' <summary>
    ''' Defaults to False, while the C01 and C02 highlight flags default to True.
    ''' </summary>
    Protected m_C03_IsHighlightText As Boolean = False
    Protected m_C03_IsAllowSpace As Boolean = True
    Protected m_C03_ClipModeType As Integer = 0
    Protected m_C03_IsShowContextMenu As Boolean = False
    Protected m_C03_ImeMode As System.Windows.Forms.ImeMode
    ''' <summary>
    ''' With no initializer the prompt character starts as character code 0, not a visible
    ''' character.
    ''' </summary>
    Protected m_C03_PromptChar As Char

    '01
    Public Property C01_HighlightText() As Boolean
        Get
            Return m_C01_IsHighlightText
        End Get
        Set(ByVal Value As Boolean)
            m_C01_IsHighlightText = Value
        End Set
    End Property
    Public Property C01_Value() As String
        Get
            Return m_C01_Value
        End Get
        Set(ByVal Value As String)
            m_C01_Value = Value
        End Set
    End Property
    Public Property C01_MinValue() As Decimal
        Get
            Return m_C01_MinValue
        End Get
        Set(ByVal Value As Decimal)
            m_C01_MinValue = Value
        End Set
    End Property
    Public Property C01_MaxValue() As Decimal
        Get
            Return m_C01_MaxValue
        End Get
        Set(ByVal Value As Decimal)
            m_C01_MaxValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes m_C01_CustomFormat. The separate display format is held in
    ''' m_C01_DisplayFormat through C01_DisplayFormat.
    ''' </summary>
    Public Property C01_Format() As String
        Get
            Return m_C01_CustomFormat
        End Get
        Set(ByVal Value As String)
            Try
                m_C01_CustomFormat = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public Property C01_DisplayFormat() As String
        Get
            Return m_C01_DisplayFormat
        End Get
        Set(ByVal Value As String)
            m_C01_DisplayFormat = Value
        End Set
    End Property
    Public Property C01_ClipMode() As Int32
        Get
            Return m_C01_ClipModeType
        End Get
        Set(ByVal Value As Int32)
            m_C01_ClipModeType = Value
        End Set
    End Property
    Public Property C01_ShowContextMenu() As Boolean
        Get
            Return m_C01_IsShowContextMenu
        End Get
        Set(ByVal Value As Boolean)
            m_C01_IsShowContextMenu = Value
        End Set
    End Property

    '02
    Public Property C02_AllowSpace() As Boolean
        Get
            Return m_C02_IsAllowSpace
        End Get
        Set(ByVal Value As Boolean)
            m_C02_IsAllowSpace = Value
        End Set
    End Property
    Public Property C02_MaxLength() As Int32
        Get
            Return m_C02_MaxLength
        End Get
        Set(ByVal Value As Int32)
            m_C02_MaxLength = Value
        End Set
    End Property
    Public Property C02_HighlightText() As Boolean
        Get
            Return m_C02_IsHighlightText
        End Get
        Set(ByVal Value As Boolean)
            m_C02_IsHighlightText = Value
        End Set
    End Property
    Public Property C02_LengthAsByte() As Boolean
        Get
            Return m_C02_IsLengthAsByte
        End Get
        Set(ByVal Value As Boolean)
            m_C02_IsLengthAsByte = Value
        End Set
    End Property
    ''' <summary>
    ''' The C02 group's format is stored in m_C02_CustomMask, so the getter returns Nothing until a
    ''' mask has been set.
    ''' </summary>
    Public Property C02_Format() As String
        Get
            Return m_C02_CustomMask
        End Get
        Set(ByVal Value As String)
            m_C02_CustomMask = Value
        End Set
    End Property
    ''' <summary>
    ''' A new value replaces the old one as given. Nothing here checks it against C02_MaxLength or
    ''' C02_AllowSpace.
    ''' </summary>
    Public Property C02_Text() As String
        Get
            Return m_C02_Text
        End Get
        Set(ByVal Value As String)
            Try
                m_C02_Text = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public Property C02_ShowContextMenu() As Boolean
        Get
            Return m_C02_IsShowContextMenu
        End Get
        Set(ByVal Value As Boolean)
            m_C02_IsShowContextMenu = Value
        End Set
    End Property
    Public Property C02_ImeMode() As ImeMode
        Get
            Return m_C02_ImeMode
        End Get
        Set(ByVal Value As ImeMode)
            Try
                m_C02_ImeMode = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    ''' <summary>
    ''' An Int32 with no range check, so any integer is kept as given.
    ''' </summary>
    Public Property C02_IMEStatus() As Int32
        Get
            Return m_C02_ImeStatus
        End Get
        Set(ByVal Value As Int32)
            Try
                m_C02_ImeStatus = Value
            Catch ex As Exception
            End Try
        End Set
    End Property

    '03
    Public Property C03_Format() As String
        Get
            ' Backed by m_C03_sMaskFomat, which starts as an empty string, so reading it before it
            ' is set returns "" rather than Nothing.
            Return m_C03_sMaskFomat
        End Get
        Set(ByVal Value As String)
            m_C03_sMaskFomat = Value
        End Set
    End Property
    Public Property C03_HighlightText() As Boolean
        Get
            Return m_C03_IsHighlightText
        End Get
        Set(ByVal Value As Boolean)
            m_C03_IsHighlightText = Value
        End Set
    End Property
    Public Property C03_AllowSpace() As Boolean
        Get
            Return m_C03_IsAllowSpace
        End Get
        Set(ByVal Value As Boolean)
            m_C03_IsAllowSpace = Value
        End Set
    End Property
    Public Property C03_ClipMode() As Integer
        Get
            Return m_C03_ClipModeType
        End Get
        Set(ByVal Value As Integer)
            m_C03_ClipModeType = Value
        End Set
    End Property
    Public Property C03_ShowContextMenu() As Boolean
        Get
            Return m_C03_IsShowContextMenu
        End Get
        Set(ByVal Value As Boolean)
            m_C03_IsShowContextMenu = Value
        End Set
    End Property
    Public Property C03_ImeMode() As ImeMode
        Get
            Return m_C03_ImeMode
        End Get
        Set(ByVal Value As ImeMode)
            Try
                m_C03_ImeMode = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Returns character code 0 until a prompt character has been set.
    ''' </summary>
    Public Property C03_PromptChar() As Char
        Get
            Return m_C03_PromptChar
        End Get
        Set(ByVal Value As Char)
            m_C03_PromptChar = Value
        End Set
    End Property
End Class
