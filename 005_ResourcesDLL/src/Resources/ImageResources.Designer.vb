Option Strict On
Option Explicit On


Namespace Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class ImageResources

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ResourcesDLL.My_Project.Resources", GetType(ImageResources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared Function GetBitmap118() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("1(1)", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap140() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap164() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("13", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap208() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("14", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap254() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("16", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap278() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("18", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap312() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap348() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("20", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap386() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("22", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap412() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap438() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("4", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap466() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("42", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap486() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("44", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap516() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("46", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap548() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("48", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap582() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("49", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap608() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("50", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap636() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("52", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap664() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("54", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap694() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("56", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap724() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("58", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap756() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("59", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap780() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("60", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap806() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("63", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap840() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("65", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap876() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("67", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap904() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("7", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap928() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("71", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap954() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("73", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap982() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("75", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1004() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("76", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1028() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("78", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1054() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("8", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1080() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("80", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1108() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("81", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1138() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("85", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1158() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("89", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1180() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("92", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1204() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("94", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1248() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("98", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1294() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Add", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1352() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Arrow1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1412() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Arrow2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1434() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Arrow3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1476() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Band", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1526() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Bindings", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1574() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("bmp", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1598() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("bookmark", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1624() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("bookmark2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1650() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject(" camera", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1678() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Camera 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1708() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Camera 4", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1742() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Car", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1758() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Cards", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1774() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Cash Register", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1790() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Cash Register 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1824() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("cash register", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1860() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("characters", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1898() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("characters 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1932() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("chatting", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap1966() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Check", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2000() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("chip", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2036() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Chip Money", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2074() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("chip1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2108() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("chip2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2130() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Chip3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2162() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("colors", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2184() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("colors 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2210() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("colors 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2246() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("colors 4", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2280() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("colors 5", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2312() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("colors 6", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2346() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("computer", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2382() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("computer 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2412() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("computer 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2438() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("computer 3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2466() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("computer 4", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2486() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("computer1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2508() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("computer2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2532() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("cone", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2554() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("coneback", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2578() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("coneback1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2604() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("coneback2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2624() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("coneback3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2646() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("control", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2670() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Controls", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2696() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Cop", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2744() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Corner4", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2794() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("dadadad", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2846() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("dice", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2874() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Dice 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2918() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Dice 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap2964() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Dice 3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3012() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("dice 4", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3034() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("dice 5", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3066() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("dice 6", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3100() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("dices", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3136() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Dices 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3158() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Dices 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3182() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Dices 3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3208() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Dices 5", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3238() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Dices 8", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3270() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("dices 9", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3304() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("diced", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3334() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("diced1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3366() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("didec2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3400() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("didec3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3432() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("didec4", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3466() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("didec5", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3502() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("didec6", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3542() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("didec8", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3584() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("didec9", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3628() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("dragan", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3662() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("dragan1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3698() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Elephant", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3736() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("electronics", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3768() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("electronics 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3802() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("electronics 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3838() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("electronics 3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3868() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("elephants", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3900() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("elephants1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3934() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("elephants2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap3970() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("elephants3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4006() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Fan", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4044() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Fan 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4078() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("ResourceKey4078", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4114() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Fan 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4152() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Fan 3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4184() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("fire-extinguisher", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4218() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("fire-extinguisher 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4254() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Flower", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4276() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Flowers", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4298() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("food", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4318() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Food 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4344() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Food 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4360() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Food 3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4388() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Food 4", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4420() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Frame", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4442() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Frame 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4464() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("frame 3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4484() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Frame4", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4514() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Frames", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4542() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("frontpage", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4572() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("frontpage 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4604() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("frontpage 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4628() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("frontpage1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4654() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Game", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4682() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("games", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4708() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("gamficaion", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4744() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("gamification", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4782() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("gamification 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4822() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("gamification 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4850() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("gamification 3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4888() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Game1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4928() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Game2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap4970() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Game3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5004() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("GameIcons", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5040() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("GameIcons 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5078() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("git", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5106() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("github-24px (1)", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5118() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("github-24px", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5140() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Globe", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5168() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Globe 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5192() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Globe 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5222() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Globe 3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5260() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Globe1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5300() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("goblet", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5326() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Goblet 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5358() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Goblet 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5392() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Hammer", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5428() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Hammer 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5462() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Home", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5484() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Horseshoe", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5506() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Horseshoe 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5536() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Horseshoe 2", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5560() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Horseshoe 3", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5582() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Horseshoe 4", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5606() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Horseshoe 5", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5632() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Horseshoe 6", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5676() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Horseshoe7", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5722() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Images", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5770() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Internet", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5802() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("Internet 1", Culture), System.Drawing.Bitmap)
            Return image
        End Function

        Friend Shared Function GetBitmap5836() As System.Drawing.Bitmap
            Dim image As System.Drawing.Bitmap
            image = CType(ResourceManager.GetObject("key", Culture), System.Drawing.Bitmap)
            Return image
        End Function

    End Class
End Namespace
