Imports System.ComponentModel
Imports System.Drawing.Design

' Windows Forms under Mono takes one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' RWNumber as Windows Forms reaches it: window messages through WndProc, keys through OnKeyDown.
''' </summary>
Friend Class TestNumber
    Inherits RWNumber

    Public Sub Send(ByVal nMsg As Integer, Optional ByVal nWParam As Integer = 0)
        Dim m As Message = Message.Create(Me.Handle, nMsg, New IntPtr(nWParam), IntPtr.Zero)
        Me.WndProc(m)
    End Sub

    Public Sub Key(ByVal keyData As Keys)
        Me.OnKeyDown(New KeyEventArgs(keyData))
    End Sub

    ''' <summary>Each character arrives as WM_CHAR, as typing sends it.</summary>
    Public Sub Type(ByVal strKeys As String)
        For Each c As Char In strKeys
            Send(&H102, AscW(c))
        Next
    End Sub

    ''' <summary>Runs the finalizer, as the GC does, with a menu that fails to release, as X11 does at exit.</summary>
    Public Sub FinalizeWithFailingMenu()
        m_ContextMenu = New FailingMenu
        Me.Finalize()
        GC.SuppressFinalize(Me)
    End Sub

    Private Class FailingMenu
        Inherits ContextMenuStrip

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Throw New ObjectDisposedException("Socket")
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Class

Friend Module UI
    ''' <summary>Shows the controls on a new form.</summary>
    Public Function Host(ByVal ParamArray controls() As Control) As Form
        Dim frm As New Form
        frm.Controls.AddRange(controls)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>A shown RWNumber, beside a button, with the given Format and Value.</summary>
    Public Function HostNumber(ByRef frm As Form, ByVal strFormat As String, ByVal strValue As String) As TestNumber
        Dim rw As New TestNumber
        frm = Host(New Button, rw)
        rw.Format = strFormat
        rw.Value = strValue
        Return rw
    End Function

    ''' <summary>
    ''' Runs show, which may open modal windows, and meanwhile each step in turn on the newest open
    ''' form. After 15 seconds any modal loop left open is ended, and the test fails.
    ''' </summary>
    Public Sub Drive(ByVal owner As Control, ByVal show As Action, ByVal ParamArray steps() As Action(Of Form))
        Dim i As Integer = 0
        Dim bIsTimedOut As Boolean = False
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   If i >= steps.Length Then Exit Sub
                                   Dim frm As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                   Dim stepAction As Action(Of Form) = steps(i)
                                   i += 1
                                   frm.BeginInvoke(New MethodInvoker(Sub() stepAction(frm)))
                               End Sub
            Using watchdog As New Threading.Timer(Sub(o)
                                                      bIsTimedOut = True
                                                      owner.BeginInvoke(New MethodInvoker(AddressOf Application.ExitThread))
                                                  End Sub, Nothing, 15000, Threading.Timeout.Infinite)
                t.Start()
                show()
            End Using
        End Using
        Assert.False(bIsTimedOut, "a modal window did not close")
        Assert.Equal(steps.Length, i)
    End Sub

    ''' <summary>Runs the editor of XPropValue as the PropertyGrid's … button does.</summary>
    Public Sub EditXPropValue(ByVal rw As RWNumber, ByVal ParamArray steps() As Action(Of Form))
        Dim context As ITypeDescriptorContext = Nothing
        Using grid As New PropertyGrid With {.SelectedObject = rw}
            Dim item As GridItem = grid.SelectedGridItem
            Do While item.Parent IsNot Nothing
                item = item.Parent
            Loop
            context = FindItem(item, "XPropValue")
            Dim editor As UITypeEditor = context.PropertyDescriptor.GetEditor(GetType(UITypeEditor))
            Drive(rw, Sub() editor.EditValue(context, Nothing, rw.XPropValue), steps)
        End Using
    End Sub

    Private Function FindItem(ByVal item As GridItem, ByVal strLabel As String) As GridItem
        If item.Label = strLabel Then Return item
        For Each child As GridItem In item.GridItems
            Dim found As GridItem = FindItem(child, strLabel)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Finds a control of the dialog by its name.</summary>
    Public Function Field(ByVal frm As Form, ByVal strName As String) As Control
        Return frm.Controls.Find(strName, True)(0)
    End Function
End Module
