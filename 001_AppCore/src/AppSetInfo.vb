''' <summary>
''' Holds product identity and registry settings as plain shared fields, read by other modules such
''' as the config path code and the buy-URL builder.
''' </summary>
Public Module AppSetInfo
    Public CompanyName As String                    '公司名称
    Public ProductName As String                    '产品名称
    Public RegistryName As String                   '注册表中产品的名称
    Public ProductID As String                      '产品ID
    Public Version As String                        '产品版本号
    Public VendorID As String = ""                  '公司ID
    Public LinkID As String = "d12a0be"             '产品渠道
    Public ProductType As String = ""
    Public CreateTime As String                     '软件编译发布时间
    Public KeyPath As String                        '注册表中存储信息的目录
    Public KeyName_Regname As String                '注册表中注册人信息的键名
    Public KeyName_License As String                '注册表中注册码信息的键名
    Public IsFree As Boolean                        '免费产品标识
    Public Property isArabic As Boolean = False     '语言是否为阿拉伯[适用于所有阿拉伯国家]
    ''' <summary>
    ''' KeyPath is built once, when the module is first touched, from whatever CompanyName and
    ''' ProductName hold at that moment; assigning them later leaves KeyPath unchanged.
    ''' </summary>
    Sub New()
        KeyPath = "Software\" + CompanyName + "\" + ProductName + "\"
        '注册表中注册人信息的键名
        KeyName_Regname = "regname"
        '注册表中注册码信息的键名
        KeyName_License = "license"
    End Sub
End Module
