Namespace My.Resources

    ''' <summary>The program's own texts and keys, read from Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Amonijak() As String
            Get
                Return ResourceManager.GetString("Amonijak", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Aromatske_vrbine() As String
            Get
                Return ResourceManager.GetString("Aromatske_vrbine", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Benzin() As String
            Get
                Return ResourceManager.GetString("Benzin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property bjssFlexID5() As String
            Get
                Return ResourceManager.GetString("bjssFlexID5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Drveni_ugljen() As String
            Get
                Return ResourceManager.GetString("Drveni_ugljen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Drvo() As String
            Get
                Return ResourceManager.GetString("Drvo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Elektroflterski_pepeo_nastao_sagorijevanjem_uglena() As String
            Get
                Return ResourceManager.GetString("Elektroflterski_pepeo_nastao_sagorijevanjem_uglena", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Gorivo_za_dizelske_motore() As String
            Get
                Return ResourceManager.GetString("Gorivo_za_dizelske_motore", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property H2S() As String
            Get
                Return ResourceManager.GetString("H2S", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Katran() As String
            Get
                Return ResourceManager.GetString("Katran", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Laboratory_0() As String
            Get
                Return ResourceManager.GetString("Laboratory_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblCOM() As String
            Get
                Return ResourceManager.GetString("lblCOM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblFeatureNotSupported() As String
            Get
                Return ResourceManager.GetString("lblFeatureNotSupported", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblGpsBaudrateNeeded() As String
            Get
                Return ResourceManager.GetString("lblGpsBaudrateNeeded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblGpsComPoortKiezen() As String
            Get
                Return ResourceManager.GetString("lblGpsComPoortKiezen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblGpsContinueDefault() As String
            Get
                Return ResourceManager.GetString("lblGpsContinueDefault", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblGpsOntvangerZoekFout() As String
            Get
                Return ResourceManager.GetString("lblGpsOntvangerZoekFout", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblngvd() As String
            Get
                Return ResourceManager.GetString("lblngvd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Metal() As String
            Get
                Return ResourceManager.GetString("Metal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Nafta_naftni_derivati() As String
            Get
                Return ResourceManager.GetString("Nafta_naftni_derivati", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Namuliska() As String
            Get
                Return ResourceManager.GetString("Namuliska", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Opasni_kunalni_otpad() As String
            Get
                Return ResourceManager.GetString("Opasni_kunalni_otpad", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Ostali_krutni_otpad() As String
            Get
                Return ResourceManager.GetString("Ostali_krutni_otpad", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Otapala() As String
            Get
                Return ResourceManager.GetString("Otapala", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property regCYDETORTechnology() As String
            Get
                Return ResourceManager.GetString("regCYDETORTechnology", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property regGPSCall() As String
            Get
                Return ResourceManager.GetString("regGPSCall", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property regGPSReceiver() As String
            Get
                Return ResourceManager.GetString("regGPSReceiver", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RMS2SO() As String
            Get
                Return ResourceManager.GetString("RMS2SO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SamplingLocations_0() As String
            Get
                Return ResourceManager.GetString("SamplingLocations_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Sapun() As String
            Get
                Return ResourceManager.GetString("Sapun", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Sintetiki_materijali_guma_polimeri() As String
            Get
                Return ResourceManager.GetString("Sintetiki_materijali_guma_polimeri", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Sleutel1() As String
            Get
                Return ResourceManager.GetString("Sleutel1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strfout10() As String
            Get
                Return ResourceManager.GetString("strfout10", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strfout7() As String
            Get
                Return ResourceManager.GetString("strfout7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strfout8() As String
            Get
                Return ResourceManager.GetString("strfout8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strfout9() As String
            Get
                Return ResourceManager.GetString("strfout9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strmsg13() As String
            Get
                Return ResourceManager.GetString("strmsg13", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strmsg14() As String
            Get
                Return ResourceManager.GetString("strmsg14", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strrel19() As String
            Get
                Return ResourceManager.GetString("strrel19", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strrel21() As String
            Get
                Return ResourceManager.GetString("strrel21", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strVersionAssy() As String
            Get
                Return ResourceManager.GetString("strVersionAssy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strVersleutelProbleem() As String
            Get
                Return ResourceManager.GetString("strVersleutelProbleem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Tbt_GEO() As String
            Get
                Return ResourceManager.GetString("Tbt_GEO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBt_Nederland() As String
            Get
                Return ResourceManager.GetString("TBt_Nederland", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TBt_Nee_UK() As String
            Get
                Return ResourceManager.GetString("TBt_Nee_UK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WelkomCopyrightText() As String
            Get
                Return ResourceManager.GetString("WelkomCopyrightText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WelkomRestrictedMsg() As String
            Get
                Return ResourceManager.GetString("WelkomRestrictedMsg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WelkomVersieText() As String
            Get
                Return ResourceManager.GetString("WelkomVersieText", resourceCulture)
            End Get
        End Property

    End Module

End Namespace
