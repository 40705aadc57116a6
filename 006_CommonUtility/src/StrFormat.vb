' Holds two shared GDI+ StringFormat objects for drawing text: one centred both ways and one
' centred only vertically. The module constructor builds both once with no wrapping and no
' clipping. The read-only properties return those same instances, so a change made through one
' caller's reference is seen by every other user.
Imports System.Drawing

''' <summary>
''' 字符串格式化类
''' </summary>
Public Module StrFormat

#Region "字段定义"

    Private _bothCentered As StringFormat
    Private _vCentered As StringFormat

#End Region

#Region "属性及索引"

    ''' <summary>
    ''' 水平、垂直都居中的格式
    ''' </summary>
    Public ReadOnly Property BothCentered() As StringFormat
        Get
            Return _bothCentered
        End Get
    End Property

    ''' <summary>
    ''' 垂直居中，水平不对齐。适用于有多个内容的列表
    ''' </summary>
    Public ReadOnly Property VCentered() As StringFormat
        Get
            Return _vCentered
        End Get
    End Property

#End Region

#Region "构造函数"

    Sub New()
        _bothCentered = New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)

        '文本在不换行的状态下，即使长度超出矩形边界也显示完整文本
        _vCentered = New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)

        ' Alignment is the horizontal placement and LineAlignment the vertical one, so only the
        ' first format sets both; the second keeps the default near alignment horizontally.
        _bothCentered.Alignment = StringAlignment.Center
        _bothCentered.LineAlignment = StringAlignment.Center
        _vCentered.LineAlignment = StringAlignment.Center
    End Sub

#End Region

End Module
