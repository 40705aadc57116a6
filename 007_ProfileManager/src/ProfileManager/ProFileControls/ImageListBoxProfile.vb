' Two owner-drawn list boxes built on ImageListBox: one shows the presets of a single profile, the
' other shows a list of profiles. Each takes a typed array through its Items property and paints
' every row in a DrawItem handler. Painting goes into a buffer sized to the row, picks background
' and text colours by row state (selected, then hover, then normal), and copies the result to the
' screen. Icons come from a shared per-class cache whose keys are lowercased file-like names. The
' profile list also watches the mouse, switching to a hand cursor over the selected row's info
' icon, and its click handler acts only while that cursor is showing.
Imports System.Drawing.Drawing2D

Imports CustTypes
Imports AppCore
Imports PublicUntility.Extension


Namespace ProfileManager.ProFileControls
''' <summary>
''' Lists the ProfilePreset entries of the Profile assigned to Item, with a title, a size line and a
''' codec label on each 50-pixel row.
''' </summary>
Public Class ImageListBoxPreset
	Inherits ImageListBox

	''' <summary>
	''' 项
	''' </summary>
	Private _item As Profile

	''' <summary>
	''' 缓存项图标
	''' </summary>
	Private Shared _iconCache As Hashtable
	''' <summary>
	''' The icon cache is shared by every instance of this class, and its synchronized wrapper makes
	''' concurrent writes to it thread-safe.
	''' </summary>
	Shared Sub New()
		_iconCache = Hashtable.Synchronized(New Hashtable())
	End Sub
	''' <summary>
	''' 构造
	''' </summary>
	Public Sub New()
		' ItemHeight is also used below to centre each icon vertically, so the two must stay in
		' step.
		ItemHeight = 50
		BackColor = Color.White
		Font = New Font(Fonts.DefaultFontFamily, 12.0F, GraphicsUnit.Pixel)

		NormalBackColor = Color.White
		HoverBackColor = Color.FromArgb(237, 248, 254)
		DownBackColor = Color.FromArgb(232, 246, 253)

		NormalForeColor = Color.FromArgb(51, 51, 51)
		HoverForeColor = Color.FromArgb(76, 76, 76)
		DownForeColor = Color.FromArgb(102, 102, 102)

		' Owner drawing hands all row painting to the DrawItem handlers, so the base control
		' paints nothing for a row on its own.
		DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
		AddHandler DrawItem, AddressOf DrawPresetItem
	End Sub

	''' <summary>
	''' 获取项
	''' </summary>
	''' <returns></returns>
	Public Shadows Property Item As Profile
		Get
			Return _item
		End Get
		Set(ByVal value As Profile)
			' The list is rebuilt only when a different Profile reference is assigned. Assigning
			' the same reference again keeps the current rows and selection.
			If _item Is value Then
				Return
			End If
			_item = value
			Items = _item.Presets
		End Set
	End Property

	''' <summary>
	''' 添加支持
	''' </summary>
	Public Overloads Property Items As ProfilePreset()
		Get
			' Cast throws InvalidCastException if any row is not a ProfilePreset, so only this
			' property should fill the list.
			Return MyBase.Items.Cast(Of ProfilePreset).ToArray()
		End Get
		Set(ByVal value As ProfilePreset())
			' BeginUpdate and EndUpdate hold back repainting while the rows are swapped. A Nothing
			' or empty array leaves the list cleared.
			BeginUpdate()
			MyBase.Items.Clear()
			If value IsNot Nothing AndAlso value.Length <> 0 Then
				MyBase.Items.AddRange(value.Cast(Of Object).ToArray())
			End If
			EndUpdate()
		End Set
	End Property

	''' <summary>
	''' 获取项图标
	''' </summary>
	''' <param name="preset"></param>
	''' <param name="sizeText"></param>
	''' <returns></returns>
	Private Shared Function getPresetCacheIcon(ByVal preset As Profile, ByVal sizeText As [String]) As Image
		' Builds a cache key from the profile's image name and a suffix, and resolves it to an
		' image only once per key. Audio profiles always use "audio". Other profiles use
		' ImageName, or Name when ImageName is empty. Example: a non-audio profile named "MP4"
		' with no ImageName and suffix "hd" gives the key "profile_mp4_hd.png".
		Dim imageName As Object
		If preset.Type = Profile.FormatType.Audio Then
			imageName = "audio"
		Else
			imageName = If(Not [String].IsNullOrEmpty(preset.ImageName), preset.ImageName, preset.Name)
		End If
		Dim cacheKey As [String] = String.Format("profile_{0}_{1}.png", imageName, sizeText).ToLowerInvariant()
		Dim icon As Image = TryCast(_iconCache(cacheKey), Image)
		If icon Is Nothing Then
			' The key is passed to InvokeStaticGetProperty against the Images type. When no Image
			' comes back, the fallback image is stored under that key, so the lookup is not
			' repeated for it.
			icon = If(TryCast(cacheKey.InvokeStaticGetProperty(GetType(Images)), Image), Images.profile_mp4_same_as_source)
			_iconCache(cacheKey) = icon
		End If
		Return icon
	End Function

	''' <summary>
	''' 重绘项
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="args"></param>
	Private Sub PresetManager_DrawItem(ByVal sender As Object, ByVal args As DrawItemEventArgs) Handles Me.DrawItem
		Dim factorX As Single = 0.0F
		Dim factorY As Single = 0.0F
		' The index must lie in 0 to Count-1. Negative indexes, which WinForms can send while the
		' list is empty, stop here.
		If Not (MyBase.Items.Count > 0 AndAlso args.Index.IsClamp(0, MyBase.Items.Count - 1)) Then
			Return
		End If
		Dim preset As ProfilePreset = TryCast(MyBase.Items(args.Index), ProfilePreset)

		If preset Is Nothing Then
			Return
		End If

		Dim sizeText As String
		Dim rect As Rectangle = args.Bounds
		Using bufferedGraphics = BufferedGraphicsManager.Current.Allocate(args.Graphics, rect)
			Dim g As Graphics = bufferedGraphics.Graphics
			' Under Mono the row's buffer starts at (0, 0) rather than at the row; this moves it there.
			If g.Transform.IsIdentity Then g.TranslateTransform(-rect.X, -rect.Y)
			g.SmoothingMode = SmoothingMode.AntiAlias
			g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
			g.PixelOffsetMode = PixelOffsetMode.Half

			' Codec label: "h264/aac" when both streams exist, one codec when only one exists, and
			' empty when neither exists.
			Dim codecText As [String]
			If preset.Video Is Nothing Then
				codecText = If(preset.Audio Is Nothing, [String].Empty, preset.Audio.Codec)
			Else
				codecText = If(preset.Audio Is Nothing, preset.Video.Codec, [String].Format("{0}/{1}", preset.Video.Codec, preset.Audio.Codec))
			End If

			If preset.Video Is Nothing Then
				' For audio-only presets the text is "<bitrate>kbps, <channels>". Example: BitRate
				' "128" gives "128kbps, " followed by the channel text. An empty or "auto" bitrate
				' leaves only ", " before the channels.
				sizeText = If(preset.Audio Is Nothing, [String].Empty, [String].Format("{0}, {1}", If(Not [String].IsNullOrEmpty(preset.Audio.BitRate) AndAlso Not [String].Equals(preset.Audio.BitRate, "auto", StringComparison.OrdinalIgnoreCase), [String].Format("{0}kbps", preset.Audio.BitRate), [String].Empty), New DisplayString(preset.Audio.Channels)))
			Else
				If Not [String].IsNullOrEmpty(preset.Video.Width) OrElse Not [String].IsNullOrEmpty(preset.Video.Height) Then
					' If either dimension is set, the text is "W x H" plus the localized
					' definition text. An asterisk is added only when both Width and Height are
					' present, so Width "1280" with Height "720" ends in "*".
					sizeText = [String].Format("{0} x {1} {2}{3}", preset.Video.Width, preset.Video.Height, AppLang.GetLang("SYSUIPageMainProfileDefinition", ""), If(Not [String].IsNullOrEmpty(preset.Video.Width) AndAlso Not [String].IsNullOrEmpty(preset.Video.Height), "*", [String].Empty))
				Else
					sizeText = AppLang.GetLang("profile_source_size", "")
				End If
			End If

			Dim codecSize As SizeF = g.MeasureString(codecText, args.Font)

			' The Selected state takes precedence over hover, so a selected row under the cursor
			' still uses the down colours.
			If (args.State And DrawItemState.Selected) = DrawItemState.Selected Then
				Using downBackBrush As Brush = New SolidBrush(If(DownBackColor.IsEmpty, NormalBackColor, DownBackColor))
					g.FillRectangle(downBackBrush, rect)
				End Using

				Using downForeBrush As Brush = New SolidBrush(If(DownForeColor.IsEmpty, NormalForeColor, DownForeColor))
					g.DrawString(If([String].IsNullOrEmpty(preset.Key), preset.Name, AppLang.GetLang(preset.Key, "")), Fonts.Font16, downForeBrush, rect.Left + 64 * factorX, rect.Top + 14 * factorY)
					g.DrawString(sizeText, args.Font, downForeBrush, rect.Left + 64 * factorX, rect.Top + 42 * factorY)
					g.DrawString(codecText, args.Font, downForeBrush, rect.Right - codecSize.Width - 10 * factorX, rect.Top + 42 * factorY)
				End Using
			ElseIf (args.State And DrawItemState.HotLight) = DrawItemState.HotLight OrElse args.Index = IndexFromPoint(PointToClient(MousePosition)) Then
				Using hoverBackBrush As Brush = New SolidBrush(If(HoverBackColor.IsEmpty, NormalBackColor, HoverBackColor))
					g.FillRectangle(hoverBackBrush, rect)
				End Using
				Using hoverForeBrush As Brush = New SolidBrush(If(HoverForeColor.IsEmpty, NormalForeColor, HoverForeColor))
					g.DrawString(If([String].IsNullOrEmpty(preset.Key), preset.Name, AppLang.GetLang(preset.Key, "")), Fonts.Font16, hoverForeBrush, rect.Left + 64 * factorX, rect.Top + 14 * factorY)
					g.DrawString(sizeText, args.Font, hoverForeBrush, rect.Left + 64 * factorX, rect.Top + 42 * factorY)
					g.DrawString(codecText, args.Font, hoverForeBrush, rect.Right - codecSize.Width - 10 * factorX, rect.Top + 42 * factorY)
				End Using
			Else
				Using normalBackBrush As Brush = New SolidBrush(NormalBackColor)
					g.FillRectangle(normalBackBrush, rect)
				End Using

				Using normalForeBrush As Brush = New SolidBrush(NormalForeColor)
					Dim preseticon As Image = getPresetCacheIcon(Item, preset.ImageName)
					g.DrawImageUnscaled(preseticon, CInt((rect.Left + 10 + (48 - preseticon.Width) / 2)), CInt((rect.Top + (ItemHeight - preseticon.Height) / 2)))
					Using linePen As New Pen(Color.FromArgb(237, 238, 240), 2)
						g.DrawLine(linePen, New Point(rect.Left, rect.Bottom), New Point(rect.Right, rect.Bottom))
					End Using
				End Using
			End If

			' Render copies the buffered row onto args.Graphics. Nothing drawn to g reaches the
			' screen before this call.
			bufferedGraphics.Render()
		End Using
	End Sub

	''' <summary>
	''' 绘制预设项
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="args"></param>
	Private Sub DrawPresetItem(ByVal sender As Object, ByVal args As DrawItemEventArgs)
		If Not (MyBase.Items.Count > 0 AndAlso args.Index.IsClamp(0, MyBase.Items.Count - 1)) Then
			Return
		End If
		Dim preset As ProfilePreset = TryCast(MyBase.Items(args.Index), ProfilePreset)

		If preset Is Nothing Then
			Return
		End If

		Dim sizeText As String
		Dim rect As Rectangle = args.Bounds
		Using bufferedGraphics = BufferedGraphicsManager.Current.Allocate(args.Graphics, rect)
			Dim g As Graphics = bufferedGraphics.Graphics
			' Moves the buffer's origin to the row, so the row-relative coordinates below land in
			' the allocated area.
			If g.Transform.IsIdentity Then g.TranslateTransform(-rect.X, -rect.Y)
			g.SmoothingMode = SmoothingMode.AntiAlias
			g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
			g.PixelOffsetMode = PixelOffsetMode.Half

			Dim codecText As [String]
			If preset.Video Is Nothing Then
				codecText = If(preset.Audio Is Nothing, [String].Empty, preset.Audio.Codec)
			Else
				codecText = If(preset.Audio Is Nothing, preset.Video.Codec, [String].Format("{0}/{1}", preset.Video.Codec, preset.Audio.Codec))
			End If

			If preset.Video Is Nothing Then
				sizeText = If(preset.Audio Is Nothing, [String].Empty, [String].Format("{0}, {1}", If(Not [String].IsNullOrEmpty(preset.Audio.BitRate) AndAlso Not [String].Equals(preset.Audio.BitRate, "auto", StringComparison.OrdinalIgnoreCase), [String].Format("{0}kbps", preset.Audio.BitRate), [String].Empty), New DisplayString(preset.Audio.Channels)))
			Else
				If Not [String].IsNullOrEmpty(preset.Video.Width) OrElse Not [String].IsNullOrEmpty(preset.Video.Height) Then
					sizeText = [String].Format("{0} x {1} {2}{3}", preset.Video.Width, preset.Video.Height, AppLang.GetLang("SYSUIPageMainProfileDefinition", ""), If(Not [String].IsNullOrEmpty(preset.Video.Width) AndAlso Not [String].IsNullOrEmpty(preset.Video.Height), "*", [String].Empty))
				Else
					sizeText = AppLang.GetLang("profile_source_size", "")
				End If
			End If

			' The measured width right-aligns the codec label. Example: a 60-pixel-wide label on a
			' row whose Right is 300 is drawn from x = 230.
			Dim codecSize As SizeF = g.MeasureString(codecText, args.Font)

			If (args.State And DrawItemState.Selected) = DrawItemState.Selected Then
				Using downBackBrush As Brush = New SolidBrush(If(DownBackColor.IsEmpty, NormalBackColor, DownBackColor))
					g.FillRectangle(downBackBrush, rect)
				End Using

				Using downForeBrush As Brush = New SolidBrush(If(DownForeColor.IsEmpty, NormalForeColor, DownForeColor))
					Using titleFont As Font = New Font(Fonts.DefaultFontFamily, 16.0F, GraphicsUnit.Pixel)
						' The title is the localized text for Key when Key is set, and otherwise
						' the raw Name.
						g.DrawString(If([String].IsNullOrEmpty(preset.Key), preset.Name, AppLang.GetLang(preset.Key, "")), titleFont, downForeBrush, rect.Left + 64, rect.Top + 14)
					End Using
					g.DrawString(sizeText, args.Font, downForeBrush, rect.Left + 64, rect.Top + 42)
					g.DrawString(codecText, args.Font, downForeBrush, rect.Right - codecSize.Width - 10.0F, rect.Top + 42)
				End Using
			ElseIf (args.State And DrawItemState.HotLight) = DrawItemState.HotLight OrElse args.Index = IndexFromPoint(PointToClient(MousePosition)) Then
				Using hoverBackBrush As Brush = New SolidBrush(If(HoverBackColor.IsEmpty, NormalBackColor, HoverBackColor))
					g.FillRectangle(hoverBackBrush, rect)
				End Using
				Using hoverForeBrush As Brush = New SolidBrush(If(HoverForeColor.IsEmpty, NormalForeColor, HoverForeColor))
					Using titleFont As Font = New Font(Fonts.DefaultFontFamily, 16.0F, GraphicsUnit.Pixel)
						g.DrawString(If([String].IsNullOrEmpty(preset.Key), preset.Name, AppLang.GetLang(preset.Key, "")), titleFont, hoverForeBrush, rect.Left + 64, rect.Top + 14)
					End Using
					g.DrawString(sizeText, args.Font, hoverForeBrush, rect.Left + 64, rect.Top + 42)
					g.DrawString(codecText, args.Font, hoverForeBrush, rect.Right - codecSize.Width - 10.0F, rect.Top + 42)
				End Using
			Else
				Using normalBackBrush As Brush = New SolidBrush(NormalBackColor)
					g.FillRectangle(normalBackBrush, rect)
				End Using

				Using normalForeBrush As Brush = New SolidBrush(NormalForeColor)
					Using titleFont As Font = New Font(Fonts.DefaultFontFamily, 16.0F, GraphicsUnit.Pixel)
						g.DrawString(If([String].IsNullOrEmpty(preset.Key), preset.Name, AppLang.GetLang(preset.Key, "")), titleFont, normalForeBrush, rect.Left + 64, rect.Top + 14)
					End Using
					g.DrawString(sizeText, args.Font, normalForeBrush, rect.Left + 64, rect.Top + 42)
					g.DrawString(codecText, args.Font, normalForeBrush, rect.Right - codecSize.Width - 10.0F, rect.Top + 42)
				End Using
			End If

			' The icon is centred in a 48-pixel slot starting 10 pixels in from the left, and
			' centred vertically in ItemHeight. Example: a 32-pixel icon on a row at (0, 100) is
			' drawn at (18, 109).
			Dim preseticon As Image = getPresetCacheIcon(Item, preset.ImageName)
			g.DrawImageUnscaled(preseticon, CInt((rect.Left + 10 + (48 - preseticon.Width) / 2)), CInt((rect.Top + (ItemHeight - preseticon.Height) / 2)))
			' A 2-pixel line along the row's bottom edge separates adjacent rows.
			Using linePen As New Pen(Color.FromArgb(237, 238, 240), 2)
				g.DrawLine(linePen, New Point(rect.Left, rect.Bottom), New Point(rect.Right, rect.Bottom))
			End Using

			bufferedGraphics.Render()
		End Using
	End Sub
End Class

''' <summary>
''' 配置Profile ImageList列表
''' </summary>
Public Class ImageListBoxProfile
	Inherits ImageListBox

	''' <summary>
	''' 缓存项图标
	''' </summary>
	Private Shared _iconCache As Hashtable
	''' <summary>
	''' This cache is separate from the preset list's cache, because each class declares its own
	''' shared Hashtable.
	''' </summary>
	Shared Sub New()
		_iconCache = Hashtable.Synchronized(New Hashtable())
	End Sub

	''' <summary>
	''' 构造
	''' </summary>
	Public Sub New()
		ItemHeight = 50
		BackColor = Color.White

		Font = AppFont.Font8

		NormalBackColor = Color.White
		HoverBackColor = Color.FromArgb(237, 248, 254)
		DownBackColor = Color.FromArgb(232, 246, 253)

		NormalForeColor = Color.FromArgb(51, 51, 51)
		HoverForeColor = Color.FromArgb(76, 76, 76)
		DownForeColor = Color.FromArgb(102, 102, 102)

		DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
		' The mouse handlers work together: MouseMove sets the hand cursor that MouseClick checks
		' before it does anything.
		AddHandler DrawItem, AddressOf presetManager_DrawItem

		AddHandler MouseMove, AddressOf ProfileManager_MouseMove
		AddHandler MouseClick, AddressOf ProfileManager_MouseClick
	End Sub

	''' <summary>
	''' 添加支持
	''' </summary>
	Public Overloads Property Items As Profile()
		Get
			' Cast throws if any stored row is not a Profile.
			Return MyBase.Items.Cast(Of Profile).ToArray()
		End Get
		Set(ByVal value As Profile())
			BeginUpdate()
			MyBase.Items.Clear()
			If value IsNot Nothing AndAlso value.Length <> 0 Then
				MyBase.Items.AddRange(value.Cast(Of Object).ToArray())
			End If
			EndUpdate()
		End Set
	End Property

	''' <summary>
	''' 获取主项图标
	''' </summary>
	''' <param name="preset"></param>
	''' <returns></returns>
	Private Shared Function GetMasterCacheIcon(ByVal preset As Profile) As Image
		' Same naming rule as the preset icon lookup, but with the "profileIcon_{name}.png" key
		' and a different fallback image. Example: a profile named "AVI" gives
		' "profileicon_avi.png".
		Dim imageName As Object
		If preset.Type = Profile.FormatType.Audio Then
			imageName = "audio"
		Else
			imageName = If(Not [String].IsNullOrEmpty(preset.ImageName), preset.ImageName, preset.Name)
		End If

		Dim cacheKey As [String] = [String].Format("profileIcon_{0}.png", imageName).ToLowerInvariant()
		Dim icon As Image = TryCast(_iconCache(cacheKey), Image)
		If icon Is Nothing Then
			icon = If(TryCast(cacheKey.InvokeStaticGetProperty(GetType(Images)), Image), Images.profile_mp4)
			_iconCache(cacheKey) = icon
		End If
		Return icon
	End Function

	''' <summary>
	''' 获取拓展FORMAT
	''' </summary>
	''' <returns></returns>
	Private Shared Function FN_myFormat() As Dictionary(Of String, String)
		' Returns Nothing, so every caller's null check skips the extended-format handling.
		Return Nothing
	End Function

	''' <summary>
	''' 重绘项
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="args"></param>
	Private Sub presetManager_DrawItem(ByVal sender As Object, ByVal args As DrawItemEventArgs)
		If Not (MyBase.Items.Count > 0 AndAlso args.Index.IsClamp(0, MyBase.Items.Count - 1)) Then
			Return
		End If
		Dim preset As Profile = TryCast(MyBase.Items(args.Index), Profile)
		If preset Is Nothing Then
			Return
		End If

		Dim rect As Rectangle = args.Bounds
		Using bufferedGraphics = BufferedGraphicsManager.Current.Allocate(args.Graphics, rect)
			Dim g As Graphics = bufferedGraphics.Graphics
			If g.Transform.IsIdentity Then g.TranslateTransform(-rect.X, -rect.Y)
			g.SmoothingMode = SmoothingMode.AntiAlias
			g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
			g.PixelOffsetMode = PixelOffsetMode.Half

			Dim codecText As [String] = preset.Name
			' The name's measured height centres it in the row: with ItemHeight 50 and a
			' 16-pixel-high name, the text starts at Top+17.
			Dim codecSize As SizeF = g.MeasureString(codecText, args.Font)
			If (args.State And DrawItemState.Selected) = DrawItemState.Selected Then
				Using downBackBrush As Brush = New SolidBrush(If(DownBackColor.IsEmpty, NormalBackColor, DownBackColor))
					g.FillRectangle(downBackBrush, rect)
				End Using
				Using downForeBrush As Brush = New SolidBrush(If(DownForeColor.IsEmpty, NormalForeColor, DownForeColor))
					g.DrawString(codecText, args.Font, downForeBrush, rect.Left + 42, rect.Top + (ItemHeight - codecSize.Height) / 2)
				End Using
				' The arrow sits 10 pixels in from the right and is centred on the row height.
				g.DrawImageUnscaled(Images.profile_arrow_in, CInt((rect.Right - Images.profile_arrow_in.Width - 10)), CInt((rect.Top + (rect.Height - Images.profile_arrow_in.Height) / 2)))
				Dim myFormat = FN_myFormat()
				' Name matching here ignores case, and the info icon goes 30 pixels in from the
				' right, just left of the arrow.
				If Not myFormat Is Nothing AndAlso myFormat.Any(Function(pair) [String].Equals(preset.Name, pair.Key, StringComparison.OrdinalIgnoreCase)) Then
					g.DrawImageUnscaled(Images.profile_info, CInt((rect.Right - Images.profile_info.Width - 30)), CInt((rect.Top + (rect.Height - Images.profile_info.Height) / 2)))
				End If
			ElseIf (args.State And DrawItemState.HotLight) = DrawItemState.HotLight OrElse args.Index = IndexFromPoint(PointToClient(MousePosition)) Then
				Using hoverBackBrush As Brush = New SolidBrush(If(HoverBackColor.IsEmpty, NormalBackColor, HoverBackColor))
					g.FillRectangle(hoverBackBrush, rect)
				End Using
				Using hoverForeBrush As Brush = New SolidBrush(If(HoverForeColor.IsEmpty, NormalForeColor, HoverForeColor))
					g.DrawString(codecText, args.Font, hoverForeBrush, rect.Left + 42, rect.Top + (ItemHeight - codecSize.Height) / 2)
				End Using
			Else
				Using normalBackBrush As Brush = New SolidBrush(NormalBackColor)
					g.FillRectangle(normalBackBrush, rect)
				End Using
				Using normalForeBrush As Brush = New SolidBrush(NormalForeColor)
					g.DrawString(codecText, args.Font, normalForeBrush, rect.Left + 42, rect.Top + (ItemHeight - codecSize.Height) / 2)
				End Using
			End If

			Dim preseticon As Image = GetMasterCacheIcon(preset)
			' Profile icons are centred in a 24-pixel slot starting 18 pixels in: a 16-pixel icon
			' is drawn at Left+22.
			g.DrawImageUnscaled(preseticon, CInt((rect.Left + 18 + (24 - preseticon.Width) / 2)), CInt((rect.Top + (ItemHeight - preseticon.Height) / 2)))

			bufferedGraphics.Render()
		End Using
	End Sub

	''' <summary>
	''' 鼠标移动
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="args"></param>
	Private Sub ProfileManager_MouseMove(ByVal sender As Object, ByVal args As MouseEventArgs)
		Dim listBox As ListBox = TryCast(sender, ListBox)
		If listBox IsNot Nothing Then
			If listBox.Items.Count > 0 Then
				' Hit testing uses the event location, which is already in client coordinates.
				Dim index As Integer = IndexFromPoint(args.Location)
				If index.IsClamp(0, listBox.Items.Count - 1) Then
					' Only the selected row shows the info icon, so only that row can switch the
					' cursor.
					If index = listBox.SelectedIndex Then
						Dim selectedProfile As Profile = TryCast(listBox.Items(index), Profile)
						If selectedProfile IsNot Nothing Then
							Dim myFormat = FN_myFormat()
							If Not myFormat Is Nothing AndAlso myFormat.ContainsKey(selectedProfile.Name) Then
								Dim rect As Rectangle = GetItemRectangle(index)
								' This rebuilds the same rectangle the selected-row painting uses
								' for the info icon, so the hit area matches the drawn icon.
								Dim uR_Point = New Point(rect.Right - Images.profile_info.Width - 30, CInt((rect.Top + (rect.Height - Images.profile_info.Height) / 2)))
								Dim uR As Rectangle = New Rectangle(uR_Point, Images.profile_info.Size)
								If uR.Contains(args.Location) Then
									listBox.Cursor = Cursors.Hand
									Return
								End If
							End If
						End If
					End If
				End If
			End If

			' Any position outside the info icon falls through to here and restores the default
			' cursor.
			listBox.ResetCursor()
		End If
	End Sub

	''' <summary>
	''' 鼠标点击
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="args"></param>
	Private Sub ProfileManager_MouseClick(ByVal sender As Object, ByVal args As MouseEventArgs)
		Dim listBox As ListBox = TryCast(sender, ListBox)
		' The hand cursor set by MouseMove marks that the pointer is over the selected row's info
		' icon, so clicks anywhere else return at once.
		If listBox IsNot Nothing AndAlso listBox.Items.Count > 0 AndAlso listBox.Cursor = Cursors.Hand Then
			Dim index As Integer = IndexFromPoint(args.Location)
			' The index checks are repeated because the selection or row set may have changed
			' since the last mouse move.
			If index.IsClamp(0, listBox.Items.Count - 1) Then
				If index = listBox.SelectedIndex Then
					Dim selectedProfile As Profile = TryCast(listBox.Items(index), Profile)
					If selectedProfile IsNot Nothing Then
						Dim myFormat = FN_myFormat()
						If Not myFormat Is Nothing AndAlso myFormat.ContainsKey(selectedProfile.Name) Then
						End If
					End If
				End If
			End If
		End If
	End Sub
End Class

End Namespace
