Public Class frmWebSiteProperties

    Public Sub New(ByRef iWebSiteData As WebSiteData)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pgProperties.SelectedObject = iWebSiteData

    End Sub

    ''' <summary>
    ''' Returns the same instance passed to the constructor.
    ''' </summary>
    Public ReadOnly Property WebSiteData() As WebSiteData
        Get
            Return DirectCast(pgProperties.SelectedObject, WebSiteData)
        End Get
    End Property


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub frmWebSiteProperties_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Under Mono the grid's inner view stays too wide after the form scales to its font,
        ' hiding the editors' buttons, until the grid is resized once.
        pgProperties.Width += 1
        pgProperties.Width -= 1
    End Sub

    Private Sub pgProperties_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles pgProperties.PropertyValueChanged
        ' The Port setter may also rename the site, and this redraws the grid so the new name
        ' shows.
        pgProperties.Refresh()
    End Sub

End Class
