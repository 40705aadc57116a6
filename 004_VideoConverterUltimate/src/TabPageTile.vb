' A selectable tile control that holds a title and three images for its normal, hover and selected
' states. All tiles share the text brushes and a centred, single-line text format. A change of
' selection triggers a repaint, while the click, mouse and paint overrides pass straight to the
' base control.
Imports System.Drawing.Drawing2D

Partial Public Class TabPageTile
	Inherits GControl
#Region "Fields"
	Private Shared ReadOnly ImageSize As Size = New Size(16, 16)
	Private Shared ReadOnly normalTextBrush As Brush = New SolidBrush(Images.MainTileNormalTextColor)
	Private Shared ReadOnly hoverTextBrush As Brush = New SolidBrush(Images.MainTileHoverTextColor)
	''' <summary>
	''' The selected-state colour is a fixed RGB value, while the normal and hover colours come from
	''' Images.
	''' </summary>
	Private Shared ReadOnly selectedTextBrush As Brush = New SolidBrush(Color.FromArgb(249, 116, 95))
	
	Private Shared ReadOnly textFmt As StringFormat
	
	Private title_ As String
	
	Private mouseDownFormPos As Point
	Private mouseDownMousePos As Point
	Private mouseDownMoving As Boolean
	Private movingDiffX As Integer
	Private movingDiffY As Integer
#End Region

	''' <summary>
	''' Runs once before the type is first used, so every tile shares one StringFormat that centres
	''' the title and keeps it on a single unclipped line.
	''' </summary>
	Shared Sub New()
	    textFmt = New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip) With {
	        .Alignment = StringAlignment.Center,
	        .LineAlignment = StringAlignment.Center
	    }
	End Sub
	
	Public Sub New()
	    MyBase.New()
	    Me.InitializeComponent()
	    ' Painting goes through an off-screen buffer inside WM_PAINT, which avoids flicker when a
	    ' selection change causes a repaint.
	    Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
	End Sub

#Region "Properties"
	Public Property ImageHover() As Image

	Public Property ImageNormal() As Image

	Public Property ImageSelected() As Image

	Public Property Title() As String
	    Get
	        Return Me.title_
	    End Get
	    Set(value As String)
	        Me.title_ = value
	    End Set
	End Property
#End Region

#Region "Methods"
	Protected Overrides Sub OnClick(ByVal e As EventArgs)
	    MyBase.OnClick(e)
	End Sub
	
	Protected Overrides Sub OnIsSelectedChanged()
	    MyBase.OnIsSelectedChanged()
	    ' Queues a repaint so the tile's appearance follows its new selection state.
	    Me.Invalidate()
	End Sub
	
	Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
	    MyBase.OnMouseDown(e)
	End Sub
	
	Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
	    MyBase.OnMouseMove(e)
	End Sub
	
	Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
	    MyBase.OnMouseUp(e)
	End Sub
	
	Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
		MyBase.OnPaint(e)
	End Sub

	''' <summary>
	''' Stores each of the three state images exactly as passed, including Nothing.
	''' </summary>
	Public Sub SetImages(ByVal imgNormal As Image, ByVal imgHover As Image, ByVal imgSelected As Image)
		Me.ImageNormal = imgNormal
		Me.ImageHover = imgHover
		Me.ImageSelected = imgSelected
	End Sub
#End Region
End Class
