' Builds the product's online purchase URL and opens URLs in the default browser. GetBuyNowUrl
' tags each URL with a link id stamped to the minute. When IsR is True and ProductType equals
' PRODTYPE_P, it returns a fixed private link. Otherwise it prefers a buy URL stored in the
' registry, checked first under ROOTHKEY and then under CURRUUTKEY, before assembling one from
' PRIVATELINK, the vendor and product ids, and, when recognised, a number taken from the
' uninstaller's file name. OpenURL finds the browser through the HKEY_CLASSES_ROOT http command
' and falls back to the shell.
Imports System.Text.RegularExpressions
Imports AppCore.AppConst
Imports System.Diagnostics
Imports System.IO
Imports Microsoft.Win32
Imports System

Public Class BuyInfo

    Private Shared lincencekey As String = ""

    ''' <summary>
    ''' 返回产品的在线购买URL
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetBuyNowUrl(Optional ByVal IsR As Boolean = True) As String
        Dim result As String = String.Empty
        Dim lid As String = String.Empty
        ' The link id is the timestamp alone when LinkID is empty, otherwise LinkID + "_upd_" +
        ' timestamp; IsR then prepends "_r_" or "_u_", giving e.g. "_r_" + LinkID + "_upd_" + the
        ' yyyy-MM-dd-HH-mm stamp.
        If AppSetInfo.LinkID = "" Then
            lid = DateTime.Now.ToString("yyyy-MM-dd-HH-mm")
        Else
            lid = AppSetInfo.LinkID + "_upd_" + DateTime.Now.ToString("yyyy-MM-dd-HH-mm")
        End If
        If IsR Then
            lid = "_r_" + lid
        Else
            lid = "_u_" + lid
        End If

        '如果是私有定制的产品只返回指定的链接
        If IsR Then
            If AppSetInfo.ProductType.Equals(PRODTYPE_P) Then
                Return PRIVATELINK + AppSetInfo.VendorID + "/" + AppSetInfo.ProductID + lincencekey + "-" + lid
            End If
        Else
            ' With IsR False the method returns here, before any registry lookup.
            Return "" + AppSetInfo.VendorID + "" + AppSetInfo.VendorID + "/" + AppSetInfo.ProductID + "" + lid
        End If

        Dim rhutemppath As String = String.Empty
        Dim rootpath As String = String.Empty
        Dim regPath As String = String.Empty

        ' Matches only a whole string of six or more digits.
        Dim rnumregex As New Regex("^\d{6,}$")

        Dim masterregkey As New RegistryKeys(ROOTHKEY)


        '先检查注册表中是否有注册信息
        Dim rulbuyurl As String = masterregkey.GetRegVal(SOFTWARE + AppSetInfo.CompanyName + "\" + AppSetInfo.RegistryName + "\", AppConst.RULBUYURL, rhutemppath)
        ' An empty or missing value at either root falls through to the next source.
        If Not String.IsNullOrEmpty(rulbuyurl) Then
            result = rulbuyurl
        Else
            Dim rootregkey As New RegistryKeys(CURRUUTKEY)
            Dim rooturlbuyurl As String = rootregkey.GetRegVal(SOFTWARE + AppSetInfo.CompanyName + "\" + AppSetInfo.RegistryName + "\", AppConst.RULBUYURL, rootpath)
            If Not String.IsNullOrEmpty(rooturlbuyurl) Then
                result = rooturlbuyurl
            Else
                '再检查注册表中的卸载信息
                result = PRIVATELINK + AppSetInfo.VendorID + "/" + AppSetInfo.ProductID
                Dim dlinstopath As String = rootregkey.GetRegVal("Software\" + AppSetInfo.CompanyName + "\" + AppSetInfo.RegistryName + "\Setup", UNINSTOPATH, regPath)

                Dim buyurl As String = String.Empty
                ' An uninstall command that is empty, does not open with a double quote, or lacks
                ' a closing quote gives the plain "/?irc=" query form.
                If String.IsNullOrEmpty(dlinstopath) Then
                    result = result + "/?irc=" + lid
                Else
                    dlinstopath = dlinstopath.Trim()
                    If Not dlinstopath(0) = ControlChars.Quote Then
                        result = result + "/?irc=" + lid
                    Else
                        Dim nextQuote As Integer = dlinstopath.IndexOf(ControlChars.Quote, 1)
                        If nextQuote < 0 Then
                            result = result + "/?irc=" + lid
                        Else
                            ' Keeps only the file name of the quoted executable path.
                            dlinstopath = Path.GetFileName(dlinstopath.Substring(1, nextQuote - 1))
                            Dim ismatch As Boolean = False
                            If dlinstopath.Contains("/") Then
                                ' The candidate segment starts at the first '-' and spans as many
                                ' characters as lie between the last '-' and the last '.'; after
                                ' trimming, its first two characters are dropped and the rest must
                                ' pass the digit pattern.
                                Dim keyvalue As String = dlinstopath.Substring(dlinstopath.IndexOf("-"c), Convert.ToInt32(dlinstopath.LastIndexOf("."c)) - Convert.ToInt32(dlinstopath.LastIndexOf("-"c)))
                                If rnumregex.Match(keyvalue.Trim().Substring(2, keyvalue.Trim().Length - 2).ToString()).Success Then
                                    ismatch = True
                                    buyurl = "-" + keyvalue.Trim().Substring(2, keyvalue.Trim().Length - 2).ToString()
                                End If
                            End If
                            If ismatch Then
                                ' A recognised number gives the path form PRIVATELINK +
                                ' vendor/product + "-" + digits + "-" + link id instead of a query
                                ' string.
                                result = result + buyurl + "-" + lid
                            Else
                                result = result + "/?irc=" + lid
                            End If
                        End If
                    End If
                End If
            End If
        End If
        masterregkey.CloseRootKey()
        Return result
    End Function


    ''' <summary>
    ''' 根据系统默认浏览器打开指定的界面并选择是在新建窗口中打开。
    ''' </summary>
    ''' <param name="url">目标URL</param>
    ''' <param name="openInNewWindow">是否在新窗口中打开</param>
    ''' <returns>操作是否成功</returns>
    ''' <remarks></remarks>
    Public Shared Function OpenURL(ByVal url As String, ByVal openInNewWindow As Boolean) As Boolean
        Dim result As Boolean = True
        Try
            Dim defaultBrowserKey As String = "http\shell\open\command"
            ' Splitting the command on double quotes and taking element 1 extracts the quoted
            ' executable: "C:\Apps\browser.exe" -- "%1" splits into "", C:\Apps\browser.exe, and
            ' the rest, so index 1 is the path.
            Dim defaultBrowserPath As String = CStr(Registry.ClassesRoot.OpenSubKey(defaultBrowserKey, False).[GetValue](Nothing, Nothing)).Split(New Char() {ControlChars.Quote})(1)
            ' Both branches pass the URL as the only argument to the browser executable.
            If openInNewWindow Then
                Dim browser As New Process()
                Dim info As New ProcessStartInfo()
                info.Arguments = url
                info.FileName = defaultBrowserPath
                browser.StartInfo = info
                browser.Start()
                Return result
            Else
                System.Diagnostics.Process.Start(defaultBrowserPath, url)
            End If
        Catch exp As Exception
            ' Any failure above, such as a missing key or an unquoted command, lands here and
            ' hands the URL to the shell; False is returned only if that also throws.
            Try
                System.Diagnostics.Process.Start(url)
            Catch ex2 As Exception
                result = False
            End Try
        End Try
        Return result
    End Function

End Class
