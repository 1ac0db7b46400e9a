' The My.Resources module of the program, made from Resources.resx beside it (its images are blank
' placeholders).

Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MiveRa.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Accept_icon_72() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Accept_icon_72"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Browser() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Browser"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Calendar_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Calendar_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Check2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Check2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Circle_wifi_icon_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Circle_wifi_icon_48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Config_Tools__Copy_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Config_Tools__Copy_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Connected() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Connected"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Delete"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Deviant_folder__Copy_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Deviant_folder__Copy_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Download44() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Download44"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Home_Server_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Home_Server_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Loader_win8_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Loader_win8_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Network_Folder__Copy_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Network_Folder__Copy_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Point() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Point"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Symbol_Refresh__Copy_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Symbol_Refresh__Copy_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Tango_view_refresh_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Tango_view_refresh_red"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Uncheck1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Uncheck1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Web_page__Copy_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Web_page__Copy_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _153_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_153_48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _91748_449() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_91748_449"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property a3536f9a27a7f33a7ef71ab89a46c392() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("a3536f9a27a7f33a7ef71ab89a46c392"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property accept() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("accept"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bazdid_meydani_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bazdid_meydani_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property camera_icon_1004150317() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("camera_icon_1004150317"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property com_ivanvolosyuk_sharetobrowser_7() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("com_ivanvolosyuk_sharetobrowser_7"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property dd_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dd_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property excel_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("excel_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gps_off() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gps_off"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property idseries_user_self_service_icon_md() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("idseries_user_self_service_icon_md"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property images() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("images"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property images__1_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("images__1_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property images__2_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("images__2_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property images__3_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("images__3_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property kare_zarori_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("kare_zarori_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property karmand() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("karmand"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property kx2_tablet_cool() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("kx2_tablet_cool"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property login_page() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("login_page"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property maps_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("maps_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property msn__Copy___2_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("msn__Copy___2_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property network_wireless__Copy_() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("network_wireless__Copy_"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property paper_content_pencil_48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("paper_content_pencil_48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property peymankar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("peymankar"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property profile_photo_informationzone_48x48() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("profile_photo_informationzone_48x48"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sathe_ejrayi_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sathe_ejrayi_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property solar_panel_64() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("solar_panel_64"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sourat_vaziyat_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sourat_vaziyat_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sync_5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("sync_5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property بروز_رسانی() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("بروز_رسانی"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property جستجو_با_نقشه_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("جستجو_با_نقشه_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property عکس_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("عکس_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property فرم_ساز() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("فرم_ساز"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property فعالیت_ها() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("فعالیت_ها"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property مشاهده_دستورات() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("مشاهده_دستورات"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property کار_روزانه_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("کار_روزانه_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property کد_مانع() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("کد_مانع"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property گزارش_ورود_و_خروج_نرم_افزارlogin_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("گزارش_ورود_و_خروج_نرم_افزارlogin_1"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
