' Groups a job's image adjustment settings as CDefineItem entries: exposure, tone, color channel,
' density, sharpness and create-mode values, plus a nested CBalance object. Every member is
' created empty at construction, so a fresh instance holds no Nothing. Copy assigns each
' CDefineItem directly and duplicates only Balance, through CBalance.Copy. Equals checks the
' fourteen members in declaration order and returns False at the first one that differs. Adding a
' setting means adding its field, its Copy line and its Equals line together.
Namespace Define.Objects.Address.Parameter.ProgramKey
Public Class CImageAdjust

    'AutoExpo
    Private myAutoExpo As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:AutoExpo
    Public Property AutoExpo() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            ' Returns the stored item directly; no getter in this class creates or validates
            ' anything.
            Return (Me.myAutoExpo)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            ' No setter in this class validates or range-checks its value; anything is accepted as
            ' given, Nothing included.
            Me.myAutoExpo = Value
        End Set
    End Property

    'Brightness
    Private myBrightness As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Brightness
    Public Property Brightness() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myBrightness)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myBrightness = Value
        End Set
    End Property

    'Contrast
    Private myContrast As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Contrast
    Public Property Contrast() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myContrast)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myContrast = Value
        End Set
    End Property

    'Saturation
    Private mySaturation As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Saturation
    Public Property Saturation() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.mySaturation)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.mySaturation = Value
        End Set
    End Property

    'Red
    Private myRed As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Red
    Public Property Red() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            ' Red, Green and Blue are three independent items. Nothing in this class keeps them
            ' consistent with each other or with Hue and Saturation.
            Return (Me.myRed)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myRed = Value
        End Set
    End Property

    'Green
    Private myGreen As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Green
    Public Property Green() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myGreen)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myGreen = Value
        End Set
    End Property

    'Blue
    Private myBlue As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Blue
    Public Property Blue() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myBlue)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myBlue = Value
        End Set
    End Property

    'Hue
    Private myHue As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Hue
    Public Property Hue() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myHue)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myHue = Value
        End Set
    End Property

    'Density
    Private myDensity As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Density
    Public Property Density() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            ' Density, MonochromeDensity and BackGroundDensity are separate items, and Equals
            ' compares each one on its own.
            Return (Me.myDensity)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myDensity = Value
        End Set
    End Property

    'MonochromeDensity
    Private myMonochromeDensity As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:MonochromeDensity
    Public Property MonochromeDensity() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myMonochromeDensity)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myMonochromeDensity = Value
        End Set
    End Property

    'BackGroundDensity
    Private myBackGroundDensity As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:BackGroundDensity
    Public Property BackGroundDensity() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myBackGroundDensity)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myBackGroundDensity = Value
        End Set
    End Property

    'Sharpness
    Private mySharpness As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:Sharpness
    Public Property Sharpness() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.mySharpness)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.mySharpness = Value
        End Set
    End Property

    'Balance
    Private myBalance As CBalance = New CBalance
    '''Property:Balance
    Public Property Balance() As CBalance
        Get
            ' Balance is the only member of this class that is not a CDefineItem; the getter
            ' returns the stored CBalance field directly.
            Return (Me.myBalance)
        End Get
        Set(ByVal Value As CBalance)
            ' Replacing Balance with Nothing makes Copy throw at the Balance.Copy call and Equals
            ' throw at the Balance comparison.
            Me.myBalance = Value
        End Set
    End Property

    'CreateMode
    Private myCreateMode As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem = New DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
    '''Property:CreateMode
    Public Property CreateMode() As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem
        Get
            Return (Me.myCreateMode)
        End Get
        Set(ByVal Value As DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Define.Objects.Defines.Parameter.CDefineItem)
            Me.myCreateMode = Value
        End Set
    End Property

    '''Copy
    Public Function Copy() As CImageAdjust
        ' All of the new instance's default members, including its own fresh CBalance, are
        ' overwritten below.
        Dim obj As CImageAdjust = New CImageAdjust
        With obj
            ' CDefineItem members are assigned directly with no Copy call; only Balance, further
            ' down, is duplicated through its own method.
            .AutoExpo = Me.AutoExpo
            .Brightness = Me.Brightness
            .Contrast = Me.Contrast
            .Saturation = Me.Saturation
            .Red = Me.Red
            .Green = Me.Green
            .Blue = Me.Blue
            .Hue = Me.Hue
            .Density = Me.Density
            .MonochromeDensity = Me.MonochromeDensity
            .BackGroundDensity = Me.BackGroundDensity
            .Sharpness = Me.Sharpness
            ' Balance goes through CBalance.Copy, so whatever duplication that method performs
            ' applies here.
            .Balance = Me.Balance.Copy
            ' Each assignment in this block stands alone, so the order of these lines does not
            ' change the result.
            .CreateMode = Me.CreateMode
        End With
        Return (obj)
    End Function

    '''Equals
    Public Overloads Function Equals(ByVal objInfo As CImageAdjust) As Boolean
        ' Passing Nothing throws a NullReferenceException on the first member access inside the
        ' With block.
        With objInfo
            ' The first unequal member returns False, and the remaining members are never
            ' compared. For example, if only Sharpness differs, the eleven checks before it pass
            ' and the twelfth returns False.
            If Not Me.AutoExpo.Equals(.AutoExpo) Then Return (False)
            If Not Me.Brightness.Equals(.Brightness) Then Return (False)
            If Not Me.Contrast.Equals(.Contrast) Then Return (False)
            If Not Me.Saturation.Equals(.Saturation) Then Return (False)
            If Not Me.Red.Equals(.Red) Then Return (False)
            If Not Me.Green.Equals(.Green) Then Return (False)
            If Not Me.Blue.Equals(.Blue) Then Return (False)
            If Not Me.Hue.Equals(.Hue) Then Return (False)
            If Not Me.Density.Equals(.Density) Then Return (False)
            If Not Me.MonochromeDensity.Equals(.MonochromeDensity) Then Return (False)
            If Not Me.BackGroundDensity.Equals(.BackGroundDensity) Then Return (False)
            If Not Me.Sharpness.Equals(.Sharpness) Then Return (False)
            ' The nested balance is compared through CBalance.Equals, so that method's rules
            ' decide this step.
            If Not Me.Balance.Equals(.Balance) Then Return (False)
            If Not Me.CreateMode.Equals(.CreateMode) Then Return (False)
        End With
        ' True only when all fourteen members matched.
        Return (True)
    End Function

End Class
End Namespace
