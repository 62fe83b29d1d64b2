''' <summary>
''' Form XỬ LÝ thông tin hình ảnh
''' </summary>
Public Class ImagePropertiesForm
    Dim UserClick As Boolean
    Dim FormLoaded As Boolean
    Dim _Image As Image

#Region "Publish methods "
    ''' <summary>
    ''' Setting the image also binds it to the property grid and to the preview, so both always show
    ''' the same object.
    ''' </summary>
    Public Shadows Property Image() As Image
        Get
            Return _Image
        End Get
        Set(ByVal value As Image)
            _Image = value
            Properties.SelectedObject = _Image
            ImagePreview.Image = _Image
            ' The preview is refreshed only when there is an image and the preview box has a
            ' non-zero width and height.
            If _Image IsNot Nothing AndAlso ImagePreview.Height > 0 AndAlso ImagePreview.Width > 0 Then
                btnRefresh_Click(btnRefresh, Nothing)
            End If
        End Set
    End Property

#End Region
    Private Sub ImagePropertiesForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        ' A close by the user is cancelled and the form is only hidden, so the same instance can
        ' be shown again; a close that OK or Cancel started (Mono reports it as the user's) keeps
        ' its result, and other close reasons, such as application exit, still close it.
        If e.CloseReason = CloseReason.UserClosing AndAlso Me.DialogResult = DialogResult.None Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

#Region "Private Methods"
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        UserClick = True
        ' Setting DialogResult ends a modal ShowDialog with this result, while hiding keeps the
        ' instance for reuse.
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        UserClick = True
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        GetCurrenImage()
        RefreshImagePreview()
    End Sub

    Private Sub ImagePropertiesForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        FormLoaded = True
        ' The grid is rebound on each activation.
        Properties.SelectedObject = _Image
        If _Image IsNot Nothing AndAlso ImagePreview.Height > 0 AndAlso ImagePreview.Width > 0 Then
            btnRefresh_Click(btnRefresh, Nothing)
        End If
    End Sub

    Private Sub GetCurrenImage()
        ' The image the grid edits is the one previewed.
        If TypeOf Properties.SelectedObject Is Image Then _Image = DirectCast(Properties.SelectedObject, Image)
    End Sub

    ''' <summary>
    ''' REFRESH IMAGE
    ''' </summary>
    Private Sub RefreshImagePreview()
        ImagePreview.Image = _Image
        ' An image larger than the preview is shrunk to fit it; a smaller one is shown centred at its size.
        If _Image IsNot Nothing AndAlso (_Image.Width > ImagePreview.Width OrElse _Image.Height > ImagePreview.Height) Then
            ImagePreview.SizeMode = PictureBoxSizeMode.Zoom
        Else
            ImagePreview.SizeMode = PictureBoxSizeMode.CenterImage
        End If
        ImagePreview.Refresh()
    End Sub

    ''' <summary>
    ''' Kiểm tra thông tin nhập vào có đúng không
    ''' </summary>
    ''' <returns>Đúng hoặc sai</returns>
    Private Function IsRightValue() As Boolean
        Return True
    End Function
#End Region

    Private Sub DefaultValue(Optional ByVal CalledFromUI As Boolean = True)

    End Sub

    Private Sub PropertyGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Properties.Click
    End Sub


    ''' <summary>
    ''' Each edit in the grid runs the same refresh as the refresh button.
    ''' </summary>
    Private Sub Properties_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles Properties.PropertyValueChanged
        btnRefresh_Click(btnRefresh, Nothing)
    End Sub

    Public Sub RefreshImage()
        btnRefresh_Click(btnRefresh, Nothing)
    End Sub

    Shared Sub New()
        ' Runs once before the type is first used; Validate throws LicenseException when no valid
        ' license is granted, so the form cannot be created.
        System.ComponentModel.LicenseManager.Validate(GetType(ImagePropertiesForm))
    End Sub

End Class
