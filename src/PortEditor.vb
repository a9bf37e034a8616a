''' <summary>
''' Opening this editor discards the current value and offers a random free port instead.
''' </summary>
Public Class PortEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' The EditStyle need to be defined as modal so the EditValue method is called
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return Drawing.Design.UITypeEditorEditStyle.Modal
    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                        ByVal provider As System.IServiceProvider, _
                                        ByVal value As Object) As Object
        ' The result still passes through WebSiteData.Port, which checks the port again before
        ' storing it.
        Return PortHelper.RandomPortAvailable
    End Function

End Class
