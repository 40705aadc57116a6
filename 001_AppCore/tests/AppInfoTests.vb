Imports System.IO
Imports Microsoft.Win32

' Module state (AppSetInfo, AppConfig, AppFont) and WinForms are shared, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds a new instance for each test, so the constructor resets AppSetInfo before every
''' one; tests that change ProductType, fonts or registry keys also put them back in Finally.
''' </summary>
Public Class AppInfoTests
    Private Const Company As String = "AppCoreTestCo"
    ''' <summary>
    ''' The product's key under a root hive, built from SOFTWARE, the company and RegistryName; only
    ''' the company key above it is deleted afterwards, which removes this one too.
    ''' </summary>
    Private Const ProductKey As String = AppConst.SOFTWARE & Company & "\AppCoreTestReg"

    Public Sub New()
        AppSetInfo.CompanyName = Company
        AppSetInfo.ProductName = "AppCoreTestProduct"
        AppSetInfo.RegistryName = "AppCoreTestReg"
        AppSetInfo.VendorID = "v1"
        AppSetInfo.ProductID = "p1"
        AppSetInfo.ProductType = ""
    End Sub

    <Fact>
    Public Sub BuyUrl_TakesTheUsersStoredLinkElseBuildsTheTaggedLink()
        Try
            ' A BuyUrl value written under the user's product key comes back unchanged from
            ' GetBuyNowUrl.
            Using key = Registry.CurrentUser.CreateSubKey(ProductKey)
                key.SetValue(AppConst.RULBUYURL, "https://localhost/stored")
            End Using
            Assert.Equal("https://localhost/stored", BuyInfo.GetBuyNowUrl())

            ' With the key gone, the link is built: PRIVATELINK, then VendorID and ProductID as
            ' path parts, then a query tag; only the start is checked.
            Registry.CurrentUser.DeleteSubKeyTree(ProductKey)
            Assert.StartsWith(AppConst.PRIVATELINK & "v1/p1/?irc=_r_d12a0be_upd_", BuyInfo.GetBuyNowUrl())
        Finally
            ' False makes DeleteSubKeyTree not throw when the key is already missing, so cleanup
            ' works however the test ended.
            Registry.CurrentUser.DeleteSubKeyTree(AppConst.SOFTWARE & Company, False)
        End Try
    End Sub

    <Fact>
    Public Sub BuyUrl_PrivateProductAndUnclosedUninstallCommand()
        ' ProductType P joins the tag to ProductID with a dash instead of adding it as a query.
        AppSetInfo.ProductType = AppConst.PRODTYPE_P
        Assert.StartsWith(AppConst.PRIVATELINK & "v1/p1-_r_d12a0be_upd_", BuyInfo.GetBuyNowUrl())

        AppSetInfo.ProductType = ""
        Try
            Using key = Registry.CurrentUser.CreateSubKey(ProductKey & "\Setup")
                ' An uninstall command that opens a quote and never closes it still gives a link;
                ' only the shorter prefix is asserted for that case.
                key.SetValue(AppConst.UNINSTOPATH, """C:\App\setup-123456.exe /u")
            End Using
            Assert.StartsWith(AppConst.PRIVATELINK & "v1/p1/?irc=_r_", BuyInfo.GetBuyNowUrl())
        Finally
            Registry.CurrentUser.DeleteSubKeyTree(AppConst.SOFTWARE & Company, False)
        End Try
    End Sub

    <Fact>
    Public Sub RegistryKeys_RejectsAnUnknownRootName()
        ' RegistryKeys takes a root name such as ROOTHKEY or CURRUUTKEY; any other name throws
        ' ArgumentException.
        Assert.Throws(Of ArgumentException)(Function() New RegistryKeys("NoSuchHive"))
    End Sub

    <Fact>
    Public Sub AppConfig_FoldersFollowCompanyAndProduct_TempFolderKeptWhileNotEmpty()
        Assert.Equal(Path.Combine(Path.GetTempPath(), Company, "AppCoreTestProduct"), AppConfig.tempDirectory)
        Assert.True(Directory.Exists(AppConfig.UserAppDataPath))

        Dim dir = Path.Combine(Path.GetTempPath(), "AppCoreTest" & Guid.NewGuid().ToString("N"))
        AppConfig.TempFileDir = dir
        Assert.True(Directory.Exists(AppConfig.TempFileDir))
        File.WriteAllText(Path.Combine(dir, "a.tmp"), "")
        ' ExitApp leaves the temp folder in place while a file is still in it and removes it once
        ' it is empty.
        AppConfig.ExitApp()
        Assert.True(Directory.Exists(dir))
        File.Delete(Path.Combine(dir, "a.tmp"))
        AppConfig.ExitApp()
        Assert.False(Directory.Exists(dir))
    End Sub

    <Fact>
    Public Sub Fonts_SizesInPointsAndPixels_SystemFontSettingSwitchesFamily()
        ' 9 points equal 12 pixels at 96 DPI (12 × 72 / 96 = 9), so Font12 and the pixel-unit
        ' Font12Fixed show the same size there.
        Assert.Equal(9.0F, Fonts.Font12.SizeInPoints)
        Assert.Equal(GraphicsUnit.Pixel, Fonts.Font12Fixed.Unit)
        Assert.Equal(9.0F, AppFont.Font12.SizeInPoints)
        Assert.Equal(12.0F, AppFont.FixedFont12.Size)
        Try
            ' Turning the setting on and calling UpdateFonts switches the family to the system
            ' caption font; Finally switches it back for the other tests.
            AppFont.AppSettingUseSystemFont = True
            AppFont.UpdateFonts()
            Assert.Equal(SystemFonts.CaptionFont.FontFamily.Name, AppFont.Font12Bold.FontFamily.Name)
            Assert.True(AppFont.Font12Bold.Bold)
        Finally
            AppFont.AppSettingUseSystemFont = False
            AppFont.UpdateFonts()
        End Try
    End Sub

    <Fact>
    Public Sub AppLang_WithoutTableGivesOrigNameElseTitle()
        ' With no language table, GetLang returns the name passed, or the title when only the
        ' title is given.
        Assert.Equal("NO_LIMITED", AppLang.GetLang("Labels", "NO_LIMITED"))
        Assert.Equal("Labels", AppLang.GetLang("Labels"))
    End Sub
End Class
