''' <summary>
''' Holds the application's theme colours as module-level properties with built-in defaults, so each
''' property is one shared value that any code may read or reassign at run time, and later readers
''' see the change.
''' </summary>
Public Module Images
    ''' <summary>
    ''' The hover back colour (123, 77, 188) is the same default as MainTheme2Color, but the two are
    ''' separate properties, so reassigning one leaves the other unchanged.
    ''' </summary>
    Public Property NavigationItemHoverBackColor As Color = Color.FromArgb(123, 77, 188)      '得到或设置鼠标放在导航项时的背景色
    Public Property NavigationItemHoverForeColor As Color = Color.FromArgb(255, 255, 255)      '得到或设置鼠标放在导航项时的前景色
    Public Property NavigationItemNormalBackColor As Color = Color.FromArgb(47, 43, 44)     '得到或设置正常状态时导航项的背景色
    Public Property NavigationItemNormalForeColor As Color = Color.White     '得到或设置正常状态时导航项的前景色


    ''' <summary>
    ''' The top default (55, 51, 52) equals MainHeaderBackColor, and the bottom default equals the
    ''' middle one (70, 66, 67), so matching shades must each be set separately.
    ''' </summary>
    Public Property MainThemeTopColor As Color = Color.FromArgb(55, 51, 52)
    Public Property MainThemeBottomColor As Color = Color.FromArgb(70, 66, 67)

    Public Property MainThemeMiddleColor As Color = Color.FromArgb(70, 66, 67)

    Public Property MainHeaderBackColor As Color = Color.FromArgb(55, 51, 52)

    '得到或设置主要产品信息中企业名文本的前景色
    Public Property MainCompanyNameColor As Color = Color.White

    '得到或设置主要产品信息中产品名文本的前景色
    Public Property MainProductNameColor As Color = Color.White

    '得到或整改主题的主色
    Public Property MainThemeColor As Color = Color.FromArgb(61, 57, 58)

    '得到或设置主界面磁贴上文本的非激活状态颜色
    Public Property MainTileNormalTextColor As Color = Color.FromArgb(255, 255, 255)

    '得到或设置主界面磁贴上文本的激活状态颜色
    Public Property MainTileHoverTextColor As Color = Color.FromArgb(255, 108, 0)

    '得到或设置主界面上会员的背景色
    Public Property MainTheme2Color As Color = Color.FromArgb(123, 77, 188)

    ''' <summary>
    ''' Colours a new ToolStripMenuItemEx starts with, so items added to a context menu do not take
    ''' the system colours.
    ''' </summary>
    Public Property DefaultMenuItemNormalBackColor As Color = Color.FromArgb(61, 57, 58)
    Public Property DefaultMenuItemNormalForeColor As Color = Color.White
    ''' <summary>
    ''' The hover fore colour (255, 108, 0) shares its default with MainTileHoverTextColor.
    ''' </summary>
    Public Property DefaultMenuItemHoverForeColor As Color = Color.FromArgb(255, 108, 0)
    Public Property DefaultMenuItemDisabledForeColor As Color = Color.Gray
End Module
