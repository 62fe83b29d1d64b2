' Holds an image as a Base64 string and draws it as a shape. Each Draw overload decodes the
' string, paints it into an off-screen PictureBox to apply the chosen layout and back colour, then
' flips, transforms and draws the bitmap before drawing the outline. If decoding or drawing
' throws, the stored string is drawn as red text instead, and the outline is skipped. OpenImage
' fills the string from a file the user picks, and Base64Editor lets the property grid edit the
' string in a modal dialog.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing
Imports System.Drawing.Drawing2D

<Serializable()> _
Public Class Base64Image
    Inherits ImageBox

    ''' <summary>
    ''' An upper length for the Base64 data.
    ''' </summary>
    Public Const Base64MaxLengh As Integer = 131072

    Public Sub New()
        endMoveRedim()
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        endMoveRedim()
    End Sub

    Private m_Image As String
    <Category("Appearance"), _
     Description("The Base 64 Image Data for the Shape."), _
     Editor(GetType(Base64Editor), GetType(UITypeEditor))> _
    Public Property Image() As String
        Set(ByVal value As String)
            ' Every assignment raises OnChanged, even when the value is the same.
            m_Image = value
            OnChanged()
        End Set
        Get
            Return m_Image
        End Get

    End Property

    <DisplayName("Type"), _
    Description("The Type of Shape."), _
    Category("Shape")> _
    Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Base64 Image"
        End Get
    End Property

    Public Overrides Function Copy() As MIROVAN.DrawingLibrary.Shape

        ' Built with the same corners through the constructor rather than a serialized clone. The
        ' Base64 string is shared, because strings are immutable, and the border gets its own
        ' copy.
        Dim newShape As New Base64Image(X, Y, X1, Y1)
        Copy(Me, newShape)
        With newShape
            .Image = Image
            .Rotation = Rotation
            .Transparent = Transparent
            .Border = Border.Copy
            .BackColor = BackColor
            .Layout = Layout
            .RotateFlip = RotateFlip
        End With

        Return newShape
    End Function

    Public Overrides Sub CopyFrom(ByVal Shape As MIROVAN.DrawingLibrary.Shape)
        Copy(Shape, Me)
        ' DirectCast throws InvalidCastException when the source is not a Base64Image. By then the
        ' base members have already been copied by the line above.
        Dim newShape As Base64Image = DirectCast(Shape, Base64Image)
        With newShape
            Me.Image = .Image
            Me.Rotation = .Rotation
            Me.Transparent = .Transparent
            ' A separate border copy, so later border edits on either shape do not affect the
            ' other.
            Me.Border = .Border.Copy
            Me.BackColor = .BackColor
            Me.Layout = .Layout
            Me.RotateFlip = .RotateFlip
        End With
    End Sub

    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

        ' Offset by dx, dy and then scaled by zoom. For example, X=0, Y=0, X1=100, Y1=50 at zoom
        ' 1.5 with no offset gives (0, 0, 150, 75).
        Dim dRect As New RectangleF( _
                  (X + dx) * zoom, (Y + dy) * zoom, _
                  (X1 - X) * zoom, (Y1 - Y) * zoom)

        Dim img As Image = Nothing
        Try
            If Not String.IsNullOrEmpty(Image) Then
                ' The string is decoded on every draw, and the Finally block disposes the result.
                img = ImageFunctions.Base64ToImage(Image)
            End If


            ' If there is no image or no size, nothing is painted. The outline is still drawn
            ' below.
            If Not img Is Nothing AndAlso HasSize Then

                Dim gst As Drawing2D.GraphicsState = g.Save()
                Using NewBit As New Bitmap(Width, Height)

                    Using pic As New PictureBox
                        With pic
                            .Width = Width
                            .Height = Height
                            .BackColor = BackColor
                            .BackgroundImage = img
                            ' Uses the PictureBox's background layout, so stretch, zoom, centre
                            ' and tile work without code here. The bitmap is the shape's unzoomed
                            ' size, and dRect does the zooming.
                            .BackgroundImageLayout = Layout
                            .DrawToBitmap(NewBit, New Rectangle(0, 0, Width, Height))
                        End With


                        If RotateFlip <> RotateFlipType.RotateNoneFlipNone Then
                            NewBit.RotateFlip(RotateFlip)
                        End If

                        Using m = AddTr(dx, dy, zoom)
                            If Not m Is Nothing Then
                                g.Transform = m
                            End If
                        End Using


                        If Transparent Then
                            ' Pixels that match the top-left pixel become transparent. With a
                            ' non-image BackColor showing at that corner, that background is what
                            ' drops out.
                            NewBit.MakeTransparent(NewBit.GetPixel(0, 0))
                        End If
                        g.DrawImage(NewBit, dRect)
                    End Using
                End Using
                ' Restoring the saved state keeps the shape's transform from affecting the outline
                ' and later shapes.
                g.Restore(gst)

            End If

            'draw the text shape
            DrawOutline(g, dx, dy, zoom)

        Catch ex As Exception
            'assume error is legacy text image ( before refactoring)

            Using gp As New Drawing2D.GraphicsPath
                Using _strfmt As New StringFormat
                    _strfmt.Alignment = StringAlignment.Near
                    _strfmt.LineAlignment = StringAlignment.Near
                    ' Any exception in the Try, such as a string that is not valid Base64, leads
                    ' here. The raw string is drawn at 12 points times zoom, starting at the
                    ' top-left of dRect.
                    Using _Font As New Font("Arial", 12, FontStyle.Bold)
                        gp.AddString( _
                                    Image, _
                                    _Font.FontFamily, _
                                    _Font.Style, _
                                    _Font.Size * zoom, _
                                    dRect, _
                                    _strfmt _
                                    )

                    End Using
                End Using

                Using redBrush As New SolidBrush(Color.Red)
                    g.FillPath( _
                               redBrush, _
                               gp _
                               )
                End Using
            End Using

            'ignore error 
        Finally
            ' Runs on success and on failure, so the decoded image is always released.
            If Not img Is Nothing Then
                img.Dispose()
                img = Nothing
            End If
        End Try

    End Sub

    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim dRect As New RectangleF( _
                (X + dx) * zoom, (Y + dy) * zoom, _
                (X1 - X) * zoom, (Y1 - Y) * zoom)

        Dim img As Image = Nothing
        Try
            ' Same steps as the Graphics overload, applied to the SvgNet GDI wrapper.
            If Not String.IsNullOrEmpty(Image) Then
                img = ImageFunctions.Base64ToImage(Image)
            End If


            If Not img Is Nothing AndAlso HasSize Then

                Dim gst As Drawing2D.GraphicsState = g.Save()
                Using NewBit As New Bitmap(Width, Height)

                    Using pic As New PictureBox
                        With pic
                            .Width = Width
                            .Height = Height
                            .BackColor = BackColor
                            .BackgroundImage = img
                            .BackgroundImageLayout = Layout
                            .DrawToBitmap(NewBit, New Rectangle(0, 0, Width, Height))
                        End With


                        If RotateFlip <> RotateFlipType.RotateNoneFlipNone Then
                            NewBit.RotateFlip(RotateFlip)
                        End If

                        Using m = AddTr(dx, dy, zoom)
                            If Not m Is Nothing Then
                                g.Transform = m
                            End If
                        End Using


                        If Transparent Then
                            NewBit.MakeTransparent(NewBit.GetPixel(0, 0))
                        End If
                        g.DrawImage(NewBit, dRect)
                    End Using
                End Using
                g.Restore(gst)

            End If

            'draw the text shape
            DrawOutline(g, dx, dy, zoom)

        Catch ex As Exception
            'assume error is legacy text image ( before refactoring)

            Using gp As New Drawing2D.GraphicsPath
                Using _strfmt As New StringFormat
                    _strfmt.Alignment = StringAlignment.Near
                    _strfmt.LineAlignment = StringAlignment.Near
                    Using _Font As New Font("Arial", 12, FontStyle.Bold)
                        gp.AddString( _
                                    Image, _
                                    _Font.FontFamily, _
                                    _Font.Style, _
                                    _Font.Size * zoom, _
                                    dRect, _
                                    _strfmt _
                                    )

                    End Using
                End Using

                ' Without Save, the red text is drawn under whatever transform the Try had set
                ' before it failed.
                g.FillPath( _
                           New SolidBrush(Color.Red), _
                           gp _
                           )
            End Using

            'ignore error 
        Finally
            If Not img Is Nothing Then
                img.Dispose()
                img = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' This overload has no Save or Restore. The transform in use before the image is drawn is put back afterwards.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        Dim dRect As New RectangleF( _
                (X + dx) * zoom, (Y + dy) * zoom, _
                (X1 - X) * zoom, (Y1 - Y) * zoom)

        Dim img As Image = Nothing
        Try
            If Not String.IsNullOrEmpty(Image) Then
                img = ImageFunctions.Base64ToImage(Image)
            End If


            If Not img Is Nothing AndAlso HasSize Then
                Dim oldTr As Matrix = g.Transform
                Using NewBit As New Bitmap(Width, Height)
                    Using pic As New PictureBox
                        With pic
                            .Width = Width
                            .Height = Height
                            .BackColor = BackColor
                            .BackgroundImage = img
                            .BackgroundImageLayout = Layout
                            .DrawToBitmap(NewBit, New Rectangle(0, 0, Width, Height))
                        End With

                        If RotateFlip <> RotateFlipType.RotateNoneFlipNone Then
                            NewBit.RotateFlip(RotateFlip)
                        End If

                        Using m = AddTr(dx, dy, zoom)
                            If Not m Is Nothing Then
                                g.Transform = m
                            End If
                        End Using


                        If Transparent Then
                            NewBit.MakeTransparent(NewBit.GetPixel(0, 0))
                        End If
                        g.DrawImage(NewBit, dRect)
                        ' The transform is put back only after a successful DrawImage. If an
                        ' exception is thrown earlier, the transform assigned above is still in
                        ' effect.
                        g.Transform = oldTr
                    End Using
                End Using
            End If

            'draw the text shape
            DrawOutline(g, dx, dy, zoom)

        Catch ex As Exception
            'assume error is legacy text image ( before refactoring)

            Using gp As New Drawing2D.GraphicsPath
                Using _strfmt As New StringFormat
                    _strfmt.Alignment = StringAlignment.Near
                    _strfmt.LineAlignment = StringAlignment.Near
                    Using _Font As New Font("Arial", 12, FontStyle.Bold)
                        gp.AddString( _
                                    Image, _
                                    _Font.FontFamily, _
                                    _Font.Style, _
                                    _Font.Size * zoom, _
                                    dRect, _
                                    _strfmt _
                                    )

                    End Using
                End Using

                g.FillPath( _
                           New SolidBrush(Color.Red), _
                           gp _
                           )
            End Using

            'ignore error 
        Finally
            If Not img Is Nothing Then
                img.Dispose()
                img = Nothing
            End If
        End Try
    End Sub

    Public Overrides Sub OpenImage()
        Dim imageFileName As String = String.Empty
        Try
            Using openFile As New OpenFileDialog
                openFile.Title = "Open Image"

                ' The filter string comes from FileSupportMod, so the list of accepted image types
                ' is kept in one place.
                openFile.Filter = FileSupportMod.GetImageFilter

                ' Cancelling leaves imageFileName empty, and the stored image does not change.
                If openFile.ShowDialog() = DialogResult.OK Then
                    imageFileName = openFile.FileName
                End If

            End Using

        Catch ex As Exception
            'ignore error
        End Try


        If Not String.IsNullOrEmpty(imageFileName) Then
            Try
                Using _bit As New Bitmap(imageFileName)
                    ' The file is encoded in its own RawFormat, and the file is released when the
                    ' Using ends. Setting the property raises OnChanged.
                    Image = ImageFunctions.ImageToBase64(_bit, _bit.RawFormat)
                End Using
            Catch ex As Exception
                'ignore error
            End Try

        End If

    End Sub

    Public Overrides Function toString() As String
        Return ShapeType
    End Function


End Class

Public Class Base64Editor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        ' Modal makes the property grid show an ellipsis button that opens a dialog, instead of a
        ' drop-down.
        Return Drawing.Design.UITypeEditorEditStyle.Modal
    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

        ' Without the Windows Forms editor service, no dialog can be shown, and the value is
        ' returned unchanged.
        Dim svc = TryCast(provider.GetService(GetType(Windows.Forms.Design.IWindowsFormsEditorService)), Windows.Forms.Design.IWindowsFormsEditorService)

        If Not svc Is Nothing Then
            Dim data As String = ""
            If Not value Is Nothing Then
                data = value.ToString()
            End If
            Dim okClicked As DialogResult
            ' The dialog gets the current text in data. The result is read back from data and
            ' okClicked after the call.
            EventSink.OnOpenBase64Editor(svc, data, okClicked)

            If okClicked = System.Windows.Forms.DialogResult.OK Then
                ' The text from the dialog replaces the value only on OK. Any other result keeps
                ' the original string.
                value = data
            End If

        End If

        Return value
    End Function
End Class
