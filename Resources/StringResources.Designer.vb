Namespace Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class StringResources

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(KeyResolver.LjXy6yxO5S(4304), GetType(StringResources).Assembly)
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

        Friend Shared Function ResourceString001() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4354), resourceCulture)
        End Function

        Friend Shared Function ResourceString002() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4374), resourceCulture)
        End Function

        Friend Shared Function ResourceString003() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4396), resourceCulture)
        End Function

        Friend Shared Function ResourceString004() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4416), resourceCulture)
        End Function

        Friend Shared Function ResourceString005() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4440), resourceCulture)
        End Function

        Friend Shared Function ResourceString006() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4460), resourceCulture)
        End Function

        Friend Shared Function ResourceString007() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4478), resourceCulture)
        End Function

        Friend Shared Function ResourceString008() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4504), resourceCulture)
        End Function

        Friend Shared Function ResourceString009() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4526), resourceCulture)
        End Function

        Friend Shared Function ResourceString010() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4548), resourceCulture)
        End Function

        Friend Shared Function ResourceString011() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4570), resourceCulture)
        End Function

        Friend Shared Function ResourceString012() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4610), resourceCulture)
        End Function

        Friend Shared Function ResourceString013() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4636), resourceCulture)
        End Function

        Friend Shared Function ResourceString014() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4676), resourceCulture)
        End Function

        Friend Shared Function ResourceString015() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4698), resourceCulture)
        End Function

        Friend Shared Function ResourceString016() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4712), resourceCulture)
        End Function

        Friend Shared Function ResourceString017() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4736), resourceCulture)
        End Function

        Friend Shared Function ResourceString018() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4778), resourceCulture)
        End Function

        Friend Shared Function ResourceString019() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4824), resourceCulture)
        End Function

        Friend Shared Function ResourceString020() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4850), resourceCulture)
        End Function

        Friend Shared Function ResourceString021() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4880), resourceCulture)
        End Function

        Friend Shared Function ResourceString022() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4920), resourceCulture)
        End Function

        Friend Shared Function ResourceString023() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(4960), resourceCulture)
        End Function

        Friend Shared Function ResourceString024() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5006), resourceCulture)
        End Function

        Friend Shared Function ResourceString025() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5032), resourceCulture)
        End Function

        Friend Shared Function ResourceString026() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5070), resourceCulture)
        End Function

        Friend Shared Function ResourceString027() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5096), resourceCulture)
        End Function

        Friend Shared Function ResourceString028() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5136), resourceCulture)
        End Function

        Friend Shared Function ResourceString029() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5180), resourceCulture)
        End Function

        Friend Shared Function ResourceString030() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5194), resourceCulture)
        End Function

        Friend Shared Function ResourceString031() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5208), resourceCulture)
        End Function

        Friend Shared Function ResourceString032() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5220), resourceCulture)
        End Function

        Friend Shared Function ResourceString033() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5250), resourceCulture)
        End Function

        Friend Shared Function ResourceString034() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5274), resourceCulture)
        End Function

        Friend Shared Function ResourceString035() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5290), resourceCulture)
        End Function

        Friend Shared Function ResourceString036() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5316), resourceCulture)
        End Function

        Friend Shared Function ResourceString037() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5334), resourceCulture)
        End Function

        Friend Shared Function ResourceString038() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5344), resourceCulture)
        End Function

        Friend Shared Function ResourceString039() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5374), resourceCulture)
        End Function

        Friend Shared Function ResourceString040() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5398), resourceCulture)
        End Function

        Friend Shared Function ResourceString041() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5434), resourceCulture)
        End Function

        Friend Shared Function ResourceString042() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5452), resourceCulture)
        End Function

        Friend Shared Function ResourceString043() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5474), resourceCulture)
        End Function

        Friend Shared Function ResourceString044() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5510), resourceCulture)
        End Function

        Friend Shared Function ResourceString045() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5524), resourceCulture)
        End Function

        Friend Shared Function ResourceString046() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5538), resourceCulture)
        End Function

        Friend Shared Function ResourceString047() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5562), resourceCulture)
        End Function

        Friend Shared Function ResourceString048() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5588), resourceCulture)
        End Function

        Friend Shared Function ResourceString049() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5604), resourceCulture)
        End Function

        Friend Shared Function ResourceString050() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5640), resourceCulture)
        End Function

        Friend Shared Function ResourceString051() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5678), resourceCulture)
        End Function

        Friend Shared Function ResourceString052() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5708), resourceCulture)
        End Function

        Friend Shared Function ResourceString053() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5730), resourceCulture)
        End Function

        Friend Shared Function ResourceString054() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5768), resourceCulture)
        End Function

        Friend Shared Function ResourceString055() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5780), resourceCulture)
        End Function

        Friend Shared Function ResourceString056() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5802), resourceCulture)
        End Function

        Friend Shared Function ResourceString057() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5814), resourceCulture)
        End Function

        Friend Shared Function ResourceString058() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5830), resourceCulture)
        End Function

        Friend Shared Function ResourceString059() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5854), resourceCulture)
        End Function

        Friend Shared Function ResourceString060() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5894), resourceCulture)
        End Function

        Friend Shared Function ResourceString061() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5938), resourceCulture)
        End Function

        Friend Shared Function ResourceString062() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5962), resourceCulture)
        End Function

        Friend Shared Function ResourceString063() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(5986), resourceCulture)
        End Function

        Friend Shared Function ResourceString064() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6014), resourceCulture)
        End Function

        Friend Shared Function ResourceString065() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6054), resourceCulture)
        End Function

        Friend Shared Function ResourceString066() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6090), resourceCulture)
        End Function

        Friend Shared Function ResourceString067() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6130), resourceCulture)
        End Function

        Friend Shared Function ResourceString068() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6172), resourceCulture)
        End Function

        Friend Shared Function ResourceString069() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6204), resourceCulture)
        End Function

        Friend Shared Function ResourceString070() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6218), resourceCulture)
        End Function

        Friend Shared Function ResourceString071() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6242), resourceCulture)
        End Function

        Friend Shared Function ResourceString072() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6262), resourceCulture)
        End Function

        Friend Shared Function ResourceString073() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6282), resourceCulture)
        End Function

        Friend Shared Function ResourceString074() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6308), resourceCulture)
        End Function

        Friend Shared Function ResourceString075() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6348), resourceCulture)
        End Function

        Friend Shared Function ResourceString076() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6392), resourceCulture)
        End Function

        Friend Shared Function ResourceString077() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6416), resourceCulture)
        End Function

        Friend Shared Function ResourceString078() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6444), resourceCulture)
        End Function

        Friend Shared Function ResourceString079() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6482), resourceCulture)
        End Function

        Friend Shared Function ResourceString080() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6520), resourceCulture)
        End Function

        Friend Shared Function ResourceString081() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6564), resourceCulture)
        End Function

        Friend Shared Function ResourceString082() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6588), resourceCulture)
        End Function

        Friend Shared Function ResourceString083() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6624), resourceCulture)
        End Function

        Friend Shared Function ResourceString084() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6648), resourceCulture)
        End Function

        Friend Shared Function ResourceString085() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6686), resourceCulture)
        End Function

        Friend Shared Function ResourceString086() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6728), resourceCulture)
        End Function

        Friend Shared Function ResourceString087() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6750), resourceCulture)
        End Function

        Friend Shared Function ResourceString088() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6768), resourceCulture)
        End Function

        Friend Shared Function ResourceString089() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6782), resourceCulture)
        End Function

        Friend Shared Function ResourceString090() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6800), resourceCulture)
        End Function

        Friend Shared Function ResourceString091() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6828), resourceCulture)
        End Function

        Friend Shared Function ResourceString092() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6862), resourceCulture)
        End Function

        Friend Shared Function ResourceString093() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6878), resourceCulture)
        End Function

        Friend Shared Function ResourceString094() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6890), resourceCulture)
        End Function

        Friend Shared Function ResourceString095() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6902), resourceCulture)
        End Function

        Friend Shared Function ResourceString096() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6924), resourceCulture)
        End Function

        Friend Shared Function ResourceString097() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6948), resourceCulture)
        End Function

        Friend Shared Function ResourceString098() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(6976), resourceCulture)
        End Function

        Friend Shared Function ResourceString099() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7006), resourceCulture)
        End Function

        Friend Shared Function ResourceString100() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7048), resourceCulture)
        End Function

        Friend Shared Function ResourceString101() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7094), resourceCulture)
        End Function

        Friend Shared Function ResourceString102() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7120), resourceCulture)
        End Function

        Friend Shared Function ResourceString103() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7146), resourceCulture)
        End Function

        Friend Shared Function ResourceString104() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7176), resourceCulture)
        End Function

        Friend Shared Function ResourceString105() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7218), resourceCulture)
        End Function

        Friend Shared Function ResourceString106() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7256), resourceCulture)
        End Function

        Friend Shared Function ResourceString107() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7298), resourceCulture)
        End Function

        Friend Shared Function ResourceString108() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7342), resourceCulture)
        End Function

        Friend Shared Function ResourceString109() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7368), resourceCulture)
        End Function

        Friend Shared Function ResourceString110() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7390), resourceCulture)
        End Function

        Friend Shared Function ResourceString111() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7414), resourceCulture)
        End Function

        Friend Shared Function ResourceString112() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7442), resourceCulture)
        End Function

        Friend Shared Function ResourceString113() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7456), resourceCulture)
        End Function

        Friend Shared Function ResourceString114() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7478), resourceCulture)
        End Function

        Friend Shared Function ResourceString115() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7490), resourceCulture)
        End Function

        Friend Shared Function ResourceString116() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7500), resourceCulture)
        End Function

        Friend Shared Function ResourceString117() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7514), resourceCulture)
        End Function

        Friend Shared Function ResourceString118() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7538), resourceCulture)
        End Function

        Friend Shared Function ResourceString119() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7558), resourceCulture)
        End Function

        Friend Shared Function ResourceString120() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7586), resourceCulture)
        End Function

        Friend Shared Function ResourceString121() As String
            Return ResourceManager.GetString(KeyResolver.LjXy6yxO5S(7616), resourceCulture)
        End Function
    End Class
End Namespace
