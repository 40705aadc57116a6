''' <summary>
''' Product type, link prefix and registry names that BuyInfo uses to build the purchase link.
''' </summary>
Public Module AppConst
    ''' <summary>ProductType of a privately customised product, which always gets the private link.</summary>
    Public Const PRODTYPE_P As String = "P"
    ''' <summary>Prefix of the purchase link; VendorID and ProductID follow it. A placeholder on this machine.</summary>
    Public Const PRIVATELINK As String = "https://localhost/buy/"
    ''' <summary>Root keys searched for the purchase link: the machine's first, then the user's.</summary>
    Public Const ROOTHKEY As String = "LocalMachine"
    Public Const CURRUUTKEY As String = "CurrentUser"
    Public Const SOFTWARE As String = "Software\"
    ''' <summary>Value names: the stored purchase link, and the setup's uninstall command.</summary>
    Public Const RULBUYURL As String = "BuyUrl"
    Public Const UNINSTOPATH As String = "UninstallString"
End Module
