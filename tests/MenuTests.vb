''' <summary>
''' COOLMenusOfficeXP2's rules on frmMain's own menu items.
''' </summary>
Public Class MenuTests
	Implements IDisposable

	''' <summary>
	''' The 150 × 23 bitmap matches the rectangle Draw paints, so every pixel read comes from the
	''' last drawing.
	''' </summary>
	Private ReadOnly m_Form As New frmMain
	Private ReadOnly m_Bitmap As New Bitmap(150, 23)
	Private ReadOnly m_Graphics As Graphics = Graphics.FromImage(m_Bitmap)

	Private Function Measure(ByVal item As MenuItem) As MeasureItemEventArgs
		' The item's own Index is used, as a real MeasureItem event would supply it.
		Dim e As New MeasureItemEventArgs(m_Graphics, item.Index)
		COOLMenusOfficeXP2.MeasureItem(e, item)
		Return e
	End Function

	<Fact>
	Public Sub MeasureItemSizes()
		Dim dropDown As MeasureItemEventArgs = Measure(m_Form.mnuExit)
		Assert.Equal(23, dropDown.ItemHeight)
		' A separator measures one pixel high.
		Assert.Equal(1, Measure(m_Form.mnuSeparator).ItemHeight)

		' The same text as a top-level item: 9 high, and 30 narrower than a drop-down item.
		m_Form.mnuService.Text = "Exit"
		Dim topLevel As MeasureItemEventArgs = Measure(m_Form.mnuService)
		Assert.Equal(9, topLevel.ItemHeight)
		Assert.Equal(dropDown.ItemWidth - 30, topLevel.ItemWidth)
	End Sub

	<Fact>
	Public Sub ShortcutAddsItsTextAndWidth()
		Dim item As MenuItem = m_Form.mnuPreferences
		' With ShowShortcut on, the text gains a tab and the shortcut's name.
		Assert.Equal("Preferences..." & vbTab & "Ctrl+P", COOLMenusOfficeXP2.GetRealText(item))
		Dim withShortcut As Integer = Measure(item).ItemWidth

		item.ShowShortcut = False
		Assert.Equal("Preferences...", COOLMenusOfficeXP2.GetRealText(item))
		Dim without As Integer = Measure(item).ItemWidth
		' The shortcut text must add more than 30 pixels of width.
		Assert.True(withShortcut > without + 30)
	End Sub

	<Fact>
	Public Sub HazyImageFadesOnlyOpaquePixels()
		Dim icon As New Bitmap(2, 1)
		icon.SetPixel(0, 0, Color.FromArgb(255, 200, 10, 20))
		icon.SetPixel(1, 0, Color.FromArgb(100, 200, 10, 20))

		' The opaque pixel drops from alpha 255 to 175 with its colour kept. The pixel at alpha
		' 100 is left as it was.
		Dim hazy As Bitmap = COOLMenusOfficeXP2.CreateHazyImage(icon)
		Assert.Equal(175, hazy.GetPixel(0, 0).A)
		AssertColor(200, 10, 20, hazy.GetPixel(0, 0))
		Assert.Equal(100, hazy.GetPixel(1, 0).A)
	End Sub

	<Fact>
	Public Sub DisabledImageGreysDarkPixelsEmbossesAndClearsBrightOnes()
		Dim grey As Color = Color.FromArgb(255, 180, 177, 163)
		Dim emboss As Color = Color.FromArgb(255, 239, 237, 222)
		Dim icon As New Bitmap(4, 4)
		icon.SetPixel(0, 0, Color.FromArgb(255, 20, 20, 20))
		icon.SetPixel(3, 3, Color.White)

		' The dark pixel at (0,0) turns grey, with the emboss colour one pixel right, below and
		' diagonal of it. The white pixel is cleared, and the untouched transparent pixel at (2,2)
		' stays clear.
		Dim disabled As Bitmap = COOLMenusOfficeXP2.CreateDisabledImage(icon, grey, emboss)
		Assert.Equal(grey, disabled.GetPixel(0, 0))
		Assert.Equal(emboss, disabled.GetPixel(1, 0))
		Assert.Equal(emboss, disabled.GetPixel(0, 1))
		Assert.Equal(emboss, disabled.GetPixel(1, 1))
		Assert.Equal(0, disabled.GetPixel(3, 3).A)
		Assert.Equal(0, disabled.GetPixel(2, 2).A)
	End Sub

	Private Sub Draw(ByVal item As MenuItem, ByVal state As DrawItemState)
		' The rectangle covers the whole bitmap, so drawing at the origin fills it edge to edge.
		COOLMenusOfficeXP2.DrawItem(New DrawItemEventArgs(m_Graphics, m_Form.Font, New Rectangle(0, 0, 150, 23), item.Index, state), item)
	End Sub

	' Colours are stored premultiplied, so a channel may round by a step or two.
	Private Shared Sub AssertColor(ByVal r As Integer, ByVal g As Integer, ByVal b As Integer, ByVal pixel As Color)
		Assert.InRange(pixel.R, r - 2, r + 2)
		Assert.InRange(pixel.G, g - 2, g + 2)
		Assert.InRange(pixel.B, b - 2, b + 2)
	End Sub

	<Fact>
	Public Sub DrawItemPaintsHighlightSidebarAndCheckBox()
		Dim item As MenuItem = m_Form.mnuStartService

		Draw(item, DrawItemState.Selected)
		' When selected, x=140 shows the highlight fill and x=1 shows the blue edge.
		AssertColor(193, 210, 238, m_Bitmap.GetPixel(140, 12))
		AssertColor(0, 0, 255, m_Bitmap.GetPixel(1, 12))

		Draw(item, DrawItemState.None)
		' When not selected, x=10 lies in the sidebar and x=140 in the plain body.
		AssertColor(239, 237, 222, m_Bitmap.GetPixel(10, 12))
		AssertColor(252, 252, 249, m_Bitmap.GetPixel(140, 12))

		' The check box's fill is 225/255 of its blue over the sidebar.
		item.Checked = True
		Draw(item, DrawItemState.None)
		' When checked, x=2 is the box's blue frame, (5,5) is its fill and (10,12) is the black
		' check mark.
		AssertColor(0, 0, 255, m_Bitmap.GetPixel(2, 12))
		AssertColor(187, 204, 251, m_Bitmap.GetPixel(5, 5))
		AssertColor(0, 0, 0, m_Bitmap.GetPixel(10, 12))
	End Sub

	''' <summary>
	''' The Graphics is released before the form it measured against.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		m_Graphics.Dispose()
		m_Form.Dispose()
	End Sub
End Class
