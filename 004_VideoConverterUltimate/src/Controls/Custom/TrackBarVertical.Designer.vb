Namespace Controls.Custom
Partial Class TrackBarVertical
    ''' <summary> 
    ''' 必需的设计器变量。
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary> 
    ''' 清理所有正在使用的资源。
    ''' </summary>
    ''' <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

#Region "组件设计器生成的代码"

    ''' <summary> 
    ''' 设计器支持所需的方法 - 不要修改
    ''' 使用代码编辑器修改此方法的内容。
    ''' </summary>
    Private Sub InitializeComponent()

    End Sub

#End Region

End Class
End Namespace
