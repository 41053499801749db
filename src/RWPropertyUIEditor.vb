Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>
''' The modal editor named by the Editor attribute on RWProperty. It shows RWPropertyForm on the
''' RWProperty being edited, which the form changes in place, and on OK marks it gnOK and hands it
''' to the property's setter (XPropValue on RWNumber).
''' </summary>
Public Class RWPropertyUIEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.Modal
    End Function

    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        Dim objValue As RWProperty = TryCast(value, RWProperty)
        If objValue Is Nothing Then
            Return value
        End If
        Using frm As New RWPropertyForm
            frm.Value = objValue
            If frm.ShowDialog() = DialogResult.OK Then
                objValue.DialogResult = RWProperty.geDialogResult.gnOK
                ' A PropertyGrid does not call the setter when the same instance comes back, so
                ' the setter is run here.
                If context IsNot Nothing AndAlso context.PropertyDescriptor IsNot Nothing Then
                    context.PropertyDescriptor.SetValue(context.Instance, objValue)
                End If
            End If
        End Using
        Return value
    End Function
End Class
