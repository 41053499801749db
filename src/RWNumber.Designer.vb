Partial Class RWNumber
    Inherits System.Windows.Forms.TextBox

    Public Overloads Sub Dispose()
        Try
            Me.Dispose(True)
            System.GC.SuppressFinalize(Me)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If mbDisposed = False Then
            mbDisposed = True
            If m_ContextMenu IsNot Nothing Then
                m_ContextMenu.Dispose()
                m_ContextMenu = Nothing
            End If
            If m_PropValue IsNot Nothing Then
                m_PropValue.Dispose()
                m_PropValue = Nothing
            End If

            MyBase.Dispose(disposing)
        End If
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Name = "XCOM025C01"
        Me.ResumeLayout(False)
    End Sub

End Class
