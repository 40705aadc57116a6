<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TabPageTile
	''' <summary>
	''' 清理所有正在使用的资源。
	''' </summary>
	''' <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
	    If disposing Then
	        If Me.components IsNot Nothing Then
	            Me.components.Dispose()
	        End If
	    End If
	    MyBase.Dispose(disposing)
	End Sub

	Private components As System.ComponentModel.IContainer
	
	#Region "组件设计器生成的代码"
	
	''' <summary>
	''' 设计器支持所需的方法 - 不要
	''' 使用代码编辑器修改此方法的内容。
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.SuspendLayout()
		Me.DoubleBuffered = True
		Me.Name = "TabPageTile"
		Me.Size = New System.Drawing.Size(40, 40)
		Me.ResumeLayout(False)
	End Sub
	#End Region
End Class
