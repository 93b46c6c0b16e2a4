''' <summary>
''' These settings are module-level, so every menu drawn through this module shares them.
''' </summary>
Module COOLMenusOfficeXP2


    Private CheckMarkColor As System.Drawing.Color


    ' Style the checkmark's appearance
    Private showSelectOverSidebar As Boolean = True
    Private BorderAroundRectangle As Boolean = True
    'are disabled icons shown in 3D or as hazy icons.
    Private drawDisabledIcons As Boolean = True
    Private drawHazyIcons As Boolean = True
    Private showSelectOverDisabledItems As Boolean = False

    ' Style how selected items are drawn
    Private gradientStyle As System.Drawing.Drawing2D.LinearGradientMode = Drawing.Drawing2D.LinearGradientMode.Vertical
    Private UseIconShadow As Boolean = True
    Private MenuSeperaterHeight As Integer = 1
    ''' <summary>
    ''' This font is used both to measure and to draw item text, so the two must stay the same for
    ''' widths to fit.
    ''' </summary>
    Private m_Font As New Font("Arial", 8)
    ''' <summary>
    ''' Draws the item
    ''' </summary>
    ''' <param name="Mi">The MenuItem</param>
    ''' <param name="m_Icon">The item's icon</param>
    Public Sub DrawItem(ByVal EvDrawItems As DrawItemEventArgs, ByVal Mi As MenuItem, Optional ByVal m_Icon As System.Drawing.Image = Nothing)

        ' Forces the item to be drawn by the object drawing code
        Mi.OwnerDraw = True

        ' An item whose parent is the main menu itself is a top-level bar item. Any other item is
        ' treated as a drop-down entry.
        Dim MainParent As System.Windows.Forms.Menu = Mi.GetMainMenu()
        Dim TextBrush As Brush = Nothing
        Dim TempBrush As Brush = Nothing
        Dim DisposeTempBrush As Boolean
        Dim Rect As Rectangle
        Dim Format As StringFormat
        Dim BackgroundBrush As Brush
        Dim Pen As Pen
        Dim TmpBmp As Bitmap

        'Top Level or Submenu item?
        If Mi.Parent IsNot MainParent Then

            ' Draw the selected item on top-level menu
            Mi.OwnerDraw = True

            ' A separator is an item whose full text, including any tab and shortcut added by
            ' GetRealText, is exactly "-".
            If GetRealText(Mi) <> "-" Then


                ' Transform Windows state into GDI+ state
                Rect = EvDrawItems.Bounds
                ' 23 is the sidebar width. X = 0 lets the highlight run over the sidebar, and X =
                ' 23 starts it after the sidebar.
                If (showSelectOverSidebar = True) Then
                    Rect.X = 0
                Else
                    Rect.X = 23
                End If

                If (EvDrawItems.State And DrawItemState.Selected) Then
                    ' Check if item is disabled and if we show disabled items as selected


                    If Not (Not (Mi.Enabled) And Not showSelectOverDisabledItems) Then
                        TextBrush = New SolidBrush(Color.Black)

                        ' Draw selection background
                        Rect.X -= 1
                        TempBrush = New Drawing2D.LinearGradientBrush(Rect, System.Drawing.Color.FromArgb(255, 193, 210, 238), System.Drawing.Color.FromArgb(255, 193, 210, 238), gradientStyle)
                        Rect.X += 1



                        ' The whole row is cleared to the menu background before the highlight, so
                        ' nothing from the previous state shows through.
                        BackgroundBrush = New Drawing2D.LinearGradientBrush(Rect, Color.FromArgb(255, 252, 252, 249), Color.FromArgb(255, 252, 252, 249), Drawing2D.LinearGradientMode.Horizontal)
                        EvDrawItems.Graphics.FillRectangle(BackgroundBrush, Rect)
                        BackgroundBrush.Dispose()
                        BackgroundBrush = Nothing

                        If BorderAroundRectangle = True Then
                            If showSelectOverSidebar = True Then

                                'bug fix  - Please change according to your design as fix overlaps the border
                                EvDrawItems.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.FromArgb(255, 239, 237, 222)), 0, EvDrawItems.Bounds.Top, 23, EvDrawItems.Bounds.Height)

                                EvDrawItems.Graphics.FillRectangle(TempBrush, Rect.X + 2, Rect.Y + 1, Rect.Width - 4, Rect.Height - 3)
                                EvDrawItems.Graphics.DrawRectangle(New Pen(System.Drawing.Color.Blue), Rect.X + 1, Rect.Y + 1, Rect.Width - 4, Rect.Height - 3)
                            Else

                                ' Rect keeps the full item width after X was moved to 23, so 26 is
                                ' taken off to stop short of the right edge. With a 150-pixel
                                ' item, the fill runs from 25 to 149.
                                EvDrawItems.Graphics.FillRectangle(TempBrush, Rect.X + 2, Rect.Y + 1, Rect.Width - 26, Rect.Height - 3)
                                EvDrawItems.Graphics.DrawRectangle(New Pen(System.Drawing.Color.Blue), Rect.X + 1, Rect.Y + 1, Rect.Width - 25, Rect.Height - 3)
                            End If

                            'Gives the sidebar color 
                        Else
                            If showSelectOverSidebar = True Then
                                EvDrawItems.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.FromArgb(255, 239, 237, 222)), 0, EvDrawItems.Bounds.Top, 23, EvDrawItems.Bounds.Height)
                                EvDrawItems.Graphics.FillRectangle(TempBrush, Rect.X, Rect.Y + 1, Rect.Width - 2, Rect.Height - 3)
                            Else
                                ' Here the highlight is drawn first and the sidebar afterwards, so
                                ' the sidebar hides any highlight that falls inside the left 23
                                ' pixels.
                                EvDrawItems.Graphics.FillRectangle(TempBrush, Rect.X, Rect.Y + 1, Rect.Width - 2, Rect.Height - 3)
                                EvDrawItems.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.FromArgb(255, 239, 237, 222)), 0, EvDrawItems.Bounds.Top, 23, EvDrawItems.Bounds.Height)

                            End If

                        End If

                        If Not m_Icon Is Nothing Then
                            If UseIconShadow = True Then
                                If Not showSelectOverSidebar Then EvDrawItems.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.FromArgb(255, 239, 237, 222)), 0, EvDrawItems.Bounds.Top, 23, EvDrawItems.Bounds.Height)
                                ' Draw the icon's Shadow onto the control

                                TmpBmp = New Bitmap(m_Icon)
                                ' MakeShadow overwrites the bitmap it receives, so it gets the
                                ' TmpBmp copy and m_Icon keeps its colours. The icon is centred in
                                ' the 23-pixel sidebar. For a 16-pixel icon, CInt(11.5 - 8) rounds
                                ' 3.5 to even, giving x = 4, so the shadow lands at 5 and the icon
                                ' at 3.
                                EvDrawItems.Graphics.DrawImage(MakeShadow(TmpBmp), CInt(11.5 - (m_Icon.Width / 2)) + 1, EvDrawItems.Bounds.Top + CInt(EvDrawItems.Bounds.Height / 2 - m_Icon.Height / 2) + 1)
                                TmpBmp.Dispose()

                                ' We draw to left + 1 and up - 1 to provide the
                                ' shadow on the right + 1 bottom - 1
                                ' Draw the icon onto the control
                                EvDrawItems.Graphics.DrawImage(m_Icon, CInt(11.5 - (m_Icon.Width / 2)) - 1, EvDrawItems.Bounds.Top + CInt(EvDrawItems.Bounds.Height / 2 - m_Icon.Height / 2) - 1)

                            Else
                                EvDrawItems.Graphics.DrawImage(m_Icon, CInt(11.5 - (m_Icon.Width / 2)), EvDrawItems.Bounds.Top + CInt(EvDrawItems.Bounds.Height / 2 - m_Icon.Height / 2))
                            End If
                        End If
                        DisposeTempBrush = True

                    End If


                Else
                    ' Item is unselected. Draw the default
                    TextBrush = New SolidBrush(Color.Black)
                    TempBrush = New Drawing2D.LinearGradientBrush(Rect, Color.FromArgb(255, 252, 252, 249), Color.FromArgb(255, 252, 252, 249), Drawing2D.LinearGradientMode.Horizontal)
                    EvDrawItems.Graphics.FillRectangle(TempBrush, Rect)
                    DisposeTempBrush = True

                    ' Fix the "no erase" bug
                    EvDrawItems.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.FromArgb(255, 239, 237, 222)), 0, EvDrawItems.Bounds.Top, 23, EvDrawItems.Bounds.Height)

                    If Not m_Icon Is Nothing Then
                        If Mi.Enabled = True Then
                            If Not drawHazyIcons Then
                                ' Draw the icon onto the control
                                EvDrawItems.Graphics.DrawImage(m_Icon, CInt(11.5 - (m_Icon.Width / 2)), EvDrawItems.Bounds.Top + CInt(EvDrawItems.Bounds.Height / 2 - m_Icon.Height / 2))
                            Else
                                TmpBmp = CreateHazyImage(m_Icon)
                                EvDrawItems.Graphics.DrawImage(TmpBmp, CInt(11.5 - (m_Icon.Width / 2)), EvDrawItems.Bounds.Top + CInt(EvDrawItems.Bounds.Height / 2 - m_Icon.Height / 2))
                                TmpBmp.Dispose()

                            End If

                        Else
                            If drawDisabledIcons = True Then
                                TmpBmp = CreateDisabledImage(m_Icon, Color.FromArgb(255, 180, 177, 163), Color.FromArgb(255, 239, 237, 222))
                                EvDrawItems.Graphics.DrawImage(TmpBmp, CInt(11.5 - (m_Icon.Width / 2)), EvDrawItems.Bounds.Top + CInt(EvDrawItems.Bounds.Height / 2 - m_Icon.Height / 2))
                                TmpBmp.Dispose()
                            Else
                                EvDrawItems.Graphics.DrawImage(m_Icon, CInt(11.5 - (m_Icon.Width / 2)), EvDrawItems.Bounds.Top + CInt(EvDrawItems.Bounds.Height / 2 - m_Icon.Height / 2))

                            End If
                        End If
                    End If
                    'If item is selected then no default image drawn

                End If

                ' DisposeTempBrush is set at the end of the highlight path and on the unselected path.
                ' When a disabled selected item skips the highlight, TempBrush is still Nothing, and
                ' this guard keeps Dispose from being called on it.
                If DisposeTempBrush Then TempBrush.Dispose()
                TempBrush = Nothing

                ' Draw the text in the OMI_POS_TEXT position
                Format = New StringFormat
                Format.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show
                ' The tab from GetRealText puts the shortcut at this tab stop after the label.
                Format.SetTabStops(60, New Single() {0})
                If Mi.Enabled Then
                    ' TextBrush is handed to TempBrush here so the Dispose call below releases
                    ' whichever brush was used for the text.
                    TempBrush = TextBrush
                Else
                    ' A disabled selected item skips the highlight path, so TextBrush may be unset.
                    If TextBrush IsNot Nothing Then TextBrush.Dispose()
                    TempBrush = New SolidBrush(Color.FromArgb(255, 197, 194, 184))
                End If
                ' Text starts 3 pixels right of the 23-pixel sidebar.
                EvDrawItems.Graphics.DrawString(GetRealText(Mi), m_Font, TempBrush, 26, EvDrawItems.Bounds.Top + 4, Format)
                TempBrush.Dispose()
                TempBrush = Nothing
                Format.Dispose()
                Format = Nothing

            Else
                ' Draw the sidebar for a seperator?
                TempBrush = New Drawing2D.LinearGradientBrush(EvDrawItems.Bounds, Color.FromArgb(255, 252, 252, 249), Color.FromArgb(255, 252, 252, 249), Drawing2D.LinearGradientMode.Horizontal)
                EvDrawItems.Graphics.FillRectangle(TempBrush, 0, EvDrawItems.Bounds.Top, EvDrawItems.Bounds.Width, EvDrawItems.Bounds.Height)

                EvDrawItems.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.FromArgb(255, 239, 237, 222)), 0, EvDrawItems.Bounds.Top, 23, EvDrawItems.Bounds.Height)
                EvDrawItems.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(255, 197, 194, 184)), 38, EvDrawItems.Bounds.Top, EvDrawItems.Bounds.Width, EvDrawItems.Bounds.Height)
                TempBrush.Dispose()
                TempBrush = Nothing

            End If

            ' Draw the checkmark on the icon if the item is checked
            If Mi.Checked Then
                ' Get brush/pen colours
                If Mi.Enabled = True Then
                    Pen = New Pen(Color.Blue)
                    TempBrush = New SolidBrush(Color.FromArgb(225, 180, 200, 255))
                Else
                    Pen = New Pen(Color.Gray)
                    TempBrush = New SolidBrush(Color.FromArgb(255, 197, 194, 184))
                End If

                ' Draw struckthrough box behind checkmark
                EvDrawItems.Graphics.FillRectangle(TempBrush, 2, EvDrawItems.Bounds.Top + 2, 18, 18)
                ' The check box is drawn after the icon and covers the icon area from 2 to 20
                ' pixels. The enabled fill colour has alpha 225, so the icon shows through
                ' faintly.
                EvDrawItems.Graphics.DrawRectangle(Pen, 2, EvDrawItems.Bounds.Top + 2, 18, 18)
                ' Calculate checkmark's position in the icon area
                Dim CheckMark(2) As Point
                ' The three points form a tick inside the 18-pixel box: down from (8,10) to
                ' (10,12), then up to (14,8), measured from the item's top.
                CheckMark(0) = New Point(8, EvDrawItems.Bounds.Top + 10)
                CheckMark(1) = New Point(10, EvDrawItems.Bounds.Top + 12)
                CheckMark(2) = New Point(14, EvDrawItems.Bounds.Top + 8)

                ' Draw the checkmark
                If Mi.Enabled Then
                    EvDrawItems.Graphics.DrawLines(Pens.Black, CheckMark)
                Else

                    EvDrawItems.Graphics.DrawLines(Pens.Gray, CheckMark)
                End If
                Pen.Dispose()
                TempBrush.Dispose()
            End If 'Draw the checkmark
        Else
            ' Top Level item. Draw it
            Mi.OwnerDraw = True
            ' HotLight is the hover state of a top-level item. Selected, tested next, is the state
            ' while its drop-down is open.
            If (EvDrawItems.State And DrawItemState.HotLight) Then
                ' Draw the default background
                Format = New StringFormat
                Format.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show
                Format.SetTabStops(30, New Single() {0})

                TempBrush = New Drawing2D.LinearGradientBrush(EvDrawItems.Bounds, Color.FromArgb(255, 193, 210, 238), Color.FromArgb(255, 193, 210, 238), Drawing2D.LinearGradientMode.Horizontal)
                EvDrawItems.Graphics.FillRectangle(TempBrush, EvDrawItems.Bounds.X + 2, EvDrawItems.Bounds.Y + 1, EvDrawItems.Bounds.Width - 7, EvDrawItems.Bounds.Height - 2)
                EvDrawItems.Graphics.DrawRectangle(Pens.Black, EvDrawItems.Bounds.X + 1, EvDrawItems.Bounds.Y + 1, EvDrawItems.Bounds.Width - 7, EvDrawItems.Bounds.Height - 2)
                Dim xPos As Integer = CInt(EvDrawItems.Bounds.Width / 2)
                Dim yPos As Integer = CInt(EvDrawItems.Bounds.Height / 2)
                Dim TextSize As SizeF = EvDrawItems.Graphics.MeasureString(Mi.Text, m_Font)
                ' Text is centred in the item. With a width of 60 and a text width of 30, xCoord
                ' is 15, so the text is drawn at Left + 18 after the extra 3-pixel offset.
                Dim xCoord As Integer = xPos - CInt(TextSize.Width / 2)
                Dim yCoord As Integer = yPos - CInt(TextSize.Height / 2)
                ' Draw the text
                EvDrawItems.Graphics.DrawString(Mi.Text, m_Font, Brushes.Black, EvDrawItems.Bounds.Left + xCoord + 3, EvDrawItems.Bounds.Top + yCoord, Format)

            ElseIf (EvDrawItems.State And DrawItemState.Selected) Then
                Format = New StringFormat
                Format.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show
                Format.SetTabStops(30, New Single() {0})
                TempBrush = New Drawing2D.LinearGradientBrush(EvDrawItems.Bounds, Color.FromArgb(255, 239, 237, 222), Color.FromArgb(255, 239, 237, 222), Drawing2D.LinearGradientMode.Horizontal)
                ' The translucent black fill is the drop shadow. The face drawn next is 3 pixels
                ' narrower, so the shadow shows as a strip on the right.
                EvDrawItems.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(70, 0, 0, 0)), EvDrawItems.Bounds.X + 2, EvDrawItems.Bounds.Y + 6, EvDrawItems.Bounds.Width - 4, EvDrawItems.Bounds.Height - 6)
                EvDrawItems.Graphics.FillRectangle(TempBrush, EvDrawItems.Bounds.X + 2, EvDrawItems.Bounds.Y + 2, EvDrawItems.Bounds.Width - 7, EvDrawItems.Bounds.Height)

                EvDrawItems.Graphics.DrawRectangle(New Pen(System.Drawing.Color.DimGray), EvDrawItems.Bounds.X + 1, EvDrawItems.Bounds.Y + 1, EvDrawItems.Bounds.Width - 7, EvDrawItems.Bounds.Height)
                Dim xPos As Integer = CInt(EvDrawItems.Bounds.Width / 2)
                Dim yPos As Integer = CInt(EvDrawItems.Bounds.Height / 2)
                Dim TextSize As SizeF = EvDrawItems.Graphics.MeasureString(Mi.Text, m_Font)
                Dim xCoord As Integer = xPos - CInt(TextSize.Width / 2)
                Dim yCoord As Integer = yPos - CInt(TextSize.Height / 2)
                EvDrawItems.Graphics.DrawString(Mi.Text, m_Font, Brushes.Black, EvDrawItems.Bounds.Left + xCoord + 3, EvDrawItems.Bounds.Top + yCoord, Format)

            Else
                ' Item is unselected. Draw the default
                Format = New StringFormat
                Format.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show
                Format.SetTabStops(30, New Single() {0})
                EvDrawItems.Graphics.FillRectangle(SystemBrushes.Control, EvDrawItems.Bounds.X, EvDrawItems.Bounds.Y, EvDrawItems.Bounds.Width + 1, EvDrawItems.Bounds.Height)
                Dim xPos As Integer = CInt(EvDrawItems.Bounds.Width / 2)
                Dim yPos As Integer = CInt(EvDrawItems.Bounds.Height / 2)
                Dim TextSize As SizeF = EvDrawItems.Graphics.MeasureString(Mi.Text, m_Font)
                Dim xCoord As Integer = xPos - CInt(TextSize.Width / 2)
                Dim yCoord As Integer = yPos - CInt(TextSize.Height / 2)
                EvDrawItems.Graphics.DrawString(Mi.Text, m_Font, Brushes.Black, EvDrawItems.Bounds.Left + xCoord + 3, EvDrawItems.Bounds.Top + yCoord, Format)
            End If
            Format.Dispose()
            If TempBrush IsNot Nothing Then TempBrush.Dispose()
        End If

    End Sub

    ' Measure how big an item needs to be
    ''' <summary>
    ''' Measures the item
    ''' </summary>
    ''' <param name="EvMeasureItem">an EventArgs object</param>
    ''' <param name="Mi">The MenuItem</param>
    Public Sub MeasureItem(ByVal EvMeasureItem As MeasureItemEventArgs, ByVal Mi As MenuItem)
        Dim Format As StringFormat = New StringFormat
        Dim MainParent As System.Windows.Forms.Menu = Mi.GetMainMenu()
        If Mi.Parent IsNot MainParent Then
            Mi.OwnerDraw = True

            If GetRealText(Mi) <> "-" Then
                ' A row height of 23 matches the sidebar width, so the icon and check box area is
                ' square.
                EvMeasureItem.ItemHeight = 23
            Else
                ' The separator row is only as tall as MenuSeperaterHeight, so the grey fill drawn
                ' for separators is the visible line.
                EvMeasureItem.ItemHeight = MenuSeperaterHeight
            End If

            Format.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show
            If Mi.ShowShortcut = False Then
                ' Width is the text plus the 23-pixel sidebar plus 5 pixels of padding. For
                ' example, text measuring 80 gives 108 without a shortcut and 138 with one.
                EvMeasureItem.ItemWidth = CInt(EvMeasureItem.Graphics.MeasureString(GetRealText(Mi), m_Font, 10000, Format).Width) + 23 + 5
            ElseIf Not Mi.Shortcut = Shortcut.None Then
                EvMeasureItem.ItemWidth = CInt(EvMeasureItem.Graphics.MeasureString(GetRealText(Mi), m_Font, 10000, Format).Width) + 23 + 35
            Else
                EvMeasureItem.ItemWidth = CInt(EvMeasureItem.Graphics.MeasureString(GetRealText(Mi), m_Font, 10000, Format).Width) + 23 + 5
            End If

            Format.Dispose()
            Format = Nothing
        Else
            Mi.OwnerDraw = True
            ' Top-level items get a fixed height of 9 and a width 2 pixels narrower than their
            ' text.
            EvMeasureItem.ItemHeight = 9
            EvMeasureItem.ItemWidth = CInt(EvMeasureItem.Graphics.MeasureString(GetRealText(Mi), m_Font, 10000, Format).Width) - 2

            Format.Dispose()
            Format = Nothing
        End If

    End Sub

    ' This function makes a shadow 
    ''' <summary>
    ''' makes shaddow from the image.
    ''' </summary>
    ''' <param name="ShadowFor">an existing image</param>
    Private Function MakeShadow(ByVal ShadowFor As Bitmap) As Bitmap


        Dim x As Integer
        Dim y As Integer
        Dim c As Color
        For x = 0 To ShadowFor.Width - 1
            For y = 0 To ShadowFor.Height - 1
                c = ShadowFor.GetPixel(x, y)
                ' Only fully transparent pixels are left alone. Any other pixel becomes the
                ' translucent black shadow.
                If c.A <> 0 Then

                    ShadowFor.SetPixel(x, y, Color.FromArgb(80, 0, 0, 0))
                End If
            Next y

        Next x

        ' This is the same bitmap instance that was passed in, now changed.
        Return ShadowFor
    End Function

    ' Returns the menu item text - THIS WORKS!
    ''' <summary>
    '''  Returns the menu item text
    ''' </summary>
    ''' <param name="Mi"></param>
    Public Function GetRealText(ByVal Mi As MenuItem) As String

        'getRealText shows function at the side of a menu
        Dim ReturnValue As String = Mi.Text
        If Mi.ShowShortcut And Not Mi.Shortcut = Shortcut.None Then

            Dim Shortcut As Windows.Forms.Keys = Mi.Shortcut

            ' The tab character splits the label from the shortcut name produced by KeysConverter.
            ' DrawItem places the shortcut with its tab stop, and MeasureItem measures the label
            ' and shortcut together.
            ReturnValue &= Chr(9) & System.ComponentModel.TypeDescriptor.GetConverter(GetType(Keys)).ConvertToString(Shortcut)
        End If
        Return ReturnValue
    End Function

    ' Returns a disabled icon (embossed)
    Public Function CreateDisabledImage(ByRef Img As Image, ByVal Clr As Color, ByVal EmbossClr As Color) As Image
        Dim Pixel As Color
        ' The pixel we are looking at

        'EmbossClr = Color to Emboss - if this colour is part of the Image,
        ' then we do not emboss pixels of this colour

        'Clr = Grey scale of this colour - should be the SystemColor DarkShadow colour
        Dim Bmp As Bitmap
        Bmp = New Bitmap(Img)

        Dim x As Integer
        ' Cycle through all the pixels on the image
        For x = ((Bmp.Width) - 1) To 0 Step -1
            Dim y As Integer

            For y = (Bmp.Height - 1) To 0 Step -1

                ' Grey scale the pixel
                If Bmp.GetPixel(x, y).A = 255 Then
                    ' Check Brightness of colour being replaced
                    ' if >=75% then Emboss Colour is not used

                    Pixel = Bmp.GetPixel(x, y)
                    ' Pixels at 75% brightness or more are cleared to transparent. Darker pixels
                    ' take the disabled colour Clr.
                    If Pixel.GetBrightness < 0.75 Then
                        ' Check hue
                        If Clr.GetHue <> EmbossClr.GetHue Then
                            ' Emboss colour
                            ' Emboss colour is just like an extrusion - draw the emboss colour on the
                            ' Right and Bottom pixels

                            If (x + 1) < Bmp.Width Then
                                Pixel = Bmp.GetPixel(x + 1, y)
                                If Pixel.A = 0 Then
                                    Bmp.SetPixel(x + 1, y, EmbossClr)
                                End If
                            End If
                            If (y + 1) < Bmp.Height Then
                                Pixel = Bmp.GetPixel(x, y + 1)
                                If Pixel.A = 0 Then
                                    Bmp.SetPixel(x, y + 1, EmbossClr)
                                End If
                            End If
                            If (x + 1) < Bmp.Width And (y + 1) < Bmp.Height Then
                                Pixel = Bmp.GetPixel(x + 1, y + 1)
                                If Pixel.A = 0 Then
                                    Bmp.SetPixel(x + 1, y + 1, EmbossClr)
                                End If
                            End If
                        End If
                        ' Draw the pixel the Disabled colour
                        Bmp.SetPixel(x, y, Clr)
                    Else
                        ' Just set the backcolor
                        Bmp.SetPixel(x, y, Color.FromArgb(0, 0, 0, 0))
                    End If
                End If
            Next
        Next

        CreateDisabledImage = Bmp
        ' Return grey scale image back

    End Function

    'Create Hazy Image
    Public Function CreateHazyImage(ByRef Img As Image) As Image
        Dim Pixel As Color
        Dim Bmp As Bitmap
        Bmp = New Bitmap(Img)
        For x = ((Bmp.Width) - 1) To 0 Step -1
            For y = (Bmp.Height - 1) To 0 Step -1
                Pixel = Bmp.GetPixel(x, y)
                ' Opaque pixels are given alpha 175 to fade the icon. Partly transparent pixels
                ' are left unchanged.
                If Pixel.A = 255 Then
                    Bmp.SetPixel(x, y, System.Drawing.Color.FromArgb(175, Pixel.R, Pixel.G, Pixel.B))
                End If
            Next
        Next
        CreateHazyImage = Bmp
    End Function

End Module
