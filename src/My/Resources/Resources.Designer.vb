Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("BC32000", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property _3D_ANAGLYPH() As String
            Get
                Return ResourceManager.GetString("BC30449", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property _3d_anaglyph_3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30568", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property _3D_SBS() As String
            Get
                Return ResourceManager.GetString("BC32022", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property _3d_side_by_side() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32026", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property _3GP() As String
            Get
                Return ResourceManager.GetString("BC30548", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property _3GP2() As String
            Get
                Return ResourceManager.GetString("BC32016", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property AAC() As String
            Get
                Return ResourceManager.GetString("BC30428", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property about() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30523", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property AC3() As String
            Get
                Return ResourceManager.GetString("BC30546", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property activated() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30705", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_dvd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30561", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_file() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30460", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_music() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30572", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_photo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30563", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_url() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30452", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_url_cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_url_download() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30439", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property add_url_form() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30562", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property adjust_flip_h() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30550", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property adjust_flip_v() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30441", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property adjust_rotation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32009", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property AIFF() As String
            Get
                Return ResourceManager.GetString("BC30992", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property AMR() As String
            Get
                Return ResourceManager.GetString("BC30826", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property AppIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30439", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property AppIcon2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30492", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property ASF() As String
            Get
                Return ResourceManager.GetString("BC30820", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property AU() As String
            Get
                Return ResourceManager.GetString("BC30457", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_aac() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30556", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_ac3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30451", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_add_preset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30452", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_aif() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30006", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_amr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30538", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_au() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30444", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_extra_stereo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30569", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_flac() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30550", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_karaoke() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30615", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_m4a() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30540", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_m4b() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32025", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_m4r() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32029", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_mka() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30526", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_mono() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32020", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_mp2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30474", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_mp3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30453", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_ogg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30475", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_ra() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30433", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_remove_preset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30557", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_stereo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_wav() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30533", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property audio_wma() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30514", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property AVI() As String
            Get
                Return ResourceManager.GetString("BC30468", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property burn_disc_idle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30519", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property burn_disc_rotation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30701", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property burn_disc_rotation_nolaser() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30737", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property company_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30741", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property completed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30538", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property crop_aspect_169() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32028", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property crop_aspect_43() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30376", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property crop_aspect_panscan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30467", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property crop_crop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32018", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property crop_deinterlace() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30453", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property crop_reset_size() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30552", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_archos() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32006", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_archos5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30489", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_bold() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30560", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_classic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30544", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_curve() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30196", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_leap() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32015", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_passport() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30057", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_porsche() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30802", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_priv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30852", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_q10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30686", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_q5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31071", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_storm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31053", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_torch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32026", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_tour() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30478", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_z3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31056", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_blackberry_z30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30369", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31001", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy_nexus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31055", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy_note3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30091", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy_note4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30695", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy_note5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30282", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy_s2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30522", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy_s3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30365", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy_s4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30522", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy_s5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30987", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy_s6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30374", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_galaxy_s7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30422", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_google() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30450", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_google_nexus5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30463", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_google_nexus6p() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30333", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_google_pixel1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30730", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_google_pixel2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30437", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_htc_desire() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30462", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_htc_one() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32019", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_htc_sensation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30415", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_ipad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30043", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_ipad_air() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30067", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_ipad_mini() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30853", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_ipad_pro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31060", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_iphone2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30536", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_iphone3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30507", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_iphone4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30518", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_iphone5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30551", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_iphone5c() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30537", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_iphone6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30564", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_iphone7() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30572", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_iphoneplus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32023", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_iphonex() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30449", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_ipod_classic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31042", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_ipod_nano_7th() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30104", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_ipod_touch_6th() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30026", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_iriver() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30407", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_kindle_fire() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31043", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_lenovo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30469", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_lg_g2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30500", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_lg_g3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30526", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_lg_g4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32014", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_lg_g5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30489", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_lg_nexus4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32017", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_lg_nexus5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30501", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_lg_optimus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30550", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_microsoft_lumia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32017", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_motorola_droid() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32017", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_motorola_moto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30486", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_motorola_razr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30517", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_1020() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30537", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_1520() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30118", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_230() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30156", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_520() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30483", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_620() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30529", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_6300() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30051", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_920() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30508", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_930() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30283", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_more() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30267", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_n8() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30548", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_n9() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30493", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_n900() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32012", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_nokia_n97() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30493", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_playbook() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32012", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_ps_vita() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32012", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_ps3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31000", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_ps4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30416", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_psp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30416", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_wii() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30449", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xbox_360() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30449", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xbox_one() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30449", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xoom() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30449", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xperia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30537", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xperia_s() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30537", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xperia_x1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31000", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xperia_x10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31000", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xperia_z1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30047", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xperia_z2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30047", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xperia_z3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30338", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xperia_z4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30616", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_xperia_z5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30484", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_zen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30906", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_zen_xfi2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32025", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property device_zune() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30540", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DIVX() As String
            Get
                Return ResourceManager.GetString("BC30511", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dragfilehere() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30434", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DV() As String
            Get
                Return ResourceManager.GetString("BC31011", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dvd_burn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30561", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dvd_folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30561", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dvd_iso() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31068", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_0() As String
            Get
                Return ResourceManager.GetString("BC32001", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_1() As String
            Get
                Return ResourceManager.GetString("BC31017", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_10() As String
            Get
                Return ResourceManager.GetString("BC31029", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_11() As String
            Get
                Return ResourceManager.GetString("BC30906", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_12() As String
            Get
                Return ResourceManager.GetString("BC31034", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_13() As String
            Get
                Return ResourceManager.GetString("BC31023", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_14() As String
            Get
                Return ResourceManager.GetString("BC32023", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_2() As String
            Get
                Return ResourceManager.GetString("BC32006", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_3() As String
            Get
                Return ResourceManager.GetString("BC31014", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_4() As String
            Get
                Return ResourceManager.GetString("BC31031", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_5() As String
            Get
                Return ResourceManager.GetString("BC31019", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_6() As String
            Get
                Return ResourceManager.GetString("BC31030", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_7() As String
            Get
                Return ResourceManager.GetString("BC30887", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_8() As String
            Get
                Return ResourceManager.GetString("BC31035", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property DVD_MENU_9() As String
            Get
                Return ResourceManager.GetString("BC31024", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dvd_menu_add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30865", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dvd_menu_color() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30877", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dvd_menu_font() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30504", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dvd_menu_remove() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30513", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dvd_quality_fit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30821", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dvd_quality_high() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30504", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property dvd_quality_standard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30504", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property dvd_silence_audio() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30819", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property dvdblank() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30654", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_apply_to_all() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30486", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_audio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30561", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_disc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30558", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_original() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30565", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_photo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30565", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_player_backward() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30466", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_player_backward_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30563", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_player_forward() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30557", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_player_forward_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30463", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_player_pause() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32027", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_player_play() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30571", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_player_vol_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30661", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_player_vol_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30603", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_tab_adjust() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_tab_audio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30428", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_tab_effect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30708", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_tab_subtitle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30687", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_tab_trim() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30687", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property edit_video() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30652", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_antique() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31005", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30043", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_blur() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30646", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_cartoon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30652", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_fog() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30592", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_grayscale() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30813", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30779", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_hue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32023", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_invert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32023", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_moonlight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32023", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_nightvision() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30713", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_noise() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30637", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_orange() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30556", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_original() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30562", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_retro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_sand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30561", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_sepia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_stamp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_underwater() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30561", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property effect_yellow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30561", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property F4V() As String
            Get
                Return ResourceManager.GetString("BC30574", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property filelist_removeall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30517", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property filelist_renameall() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30629", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property filelist_setting() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30525", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property FLAC() As String
            Get
                Return ResourceManager.GetString("BC30466", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property FLV() As String
            Get
                Return ResourceManager.GetString("BC30629", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property form_disc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30482", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property form_disc_more() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30525", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property form_disc_nodisc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30469", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property form_folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30469", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property form_iso_file() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30525", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property form_menu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30557", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property game_playstation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30552", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property game_psp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30509", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property game_wii() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31054", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property game_xbox() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30432", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property GIF() As String
            Get
                Return ResourceManager.GetString("BC30481", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property H264() As String
            Get
                Return ResourceManager.GetString("BC30462", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property HEVC() As String
            Get
                Return ResourceManager.GetString("BC30633", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property HTML5() As String
            Get
                Return ResourceManager.GetString("BC31027", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property info_arrow_back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31011", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property info_arrow_next() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31027", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property M2TS() As String
            Get
                Return ResourceManager.GetString("BC31055", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property M4A() As String
            Get
                Return ResourceManager.GetString("BC30702", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property M4B() As String
            Get
                Return ResourceManager.GetString("BC31074", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property M4R() As String
            Get
                Return ResourceManager.GetString("BC30876", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property MKA() As String
            Get
                Return ResourceManager.GetString("BC30875", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property MKV() As String
            Get
                Return ResourceManager.GetString("BC30671", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property MOV() As String
            Get
                Return ResourceManager.GetString("BC30631", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property MP2() As String
            Get
                Return ResourceManager.GetString("BC31072", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property MP3() As String
            Get
                Return ResourceManager.GetString("BC30638", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property MP4() As String
            Get
                Return ResourceManager.GetString("BC30651", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property MPG() As String
            Get
                Return ResourceManager.GetString("BC30465", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property OGG() As String
            Get
                Return ResourceManager.GetString("BC30677", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property OGV() As String
            Get
                Return ResourceManager.GetString("BC31021", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_3d() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_audio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_convert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_disc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32002", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_game() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32009", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_more() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30544", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_pause() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30544", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_phone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30573", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_search() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30659", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31037", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_tablet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31011", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_tv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31050", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_unpaused() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30614", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_video() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30470", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property out_web() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30468", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_android() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32021", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_apple() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30564", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_blackberry() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30711", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_google() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30855", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_htc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30671", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_huawei() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30796", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_lg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30773", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_microsoft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30639", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_more() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32005", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_motorola() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31083", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_nokia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30661", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_samsung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32024", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property phone_sony() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30529", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_backward() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30781", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_backward_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31044", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property PLAYER_BODY() As String
            Get
                Return ResourceManager.GetString("BC30780", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_exit_fullscreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31032", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_forward() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31032", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_forward_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31032", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_fullscreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30634", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property PLAYER_HTML5() As String
            Get
                Return ResourceManager.GetString("BC30717", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_pause() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30717", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_play() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30634", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_setting() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30650", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_sign_audio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30632", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_sign_bluray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30557", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_sign_dvd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32004", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_sign_image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32005", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_sign_video() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30628", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property PLAYER_SWF() As String
            Get
                Return ResourceManager.GetString("BC30586", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_vol_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30608", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property player_vol_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30608", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property preset_add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30872", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property preset_favorite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30540", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property preset_remove() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30540", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property RA() As String
            Get
                Return ResourceManager.GetString("BC30434", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property RemoveText1() As String
            Get
                Return ResourceManager.GetString("BC30459", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property RM() As String
            Get
                Return ResourceManager.GetString("BC30433", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_audio_sign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30523", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_bluray_sign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30507", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_dvd_sign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30507", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_edit_title() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30554", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_edited_tag() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30463", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_image_sign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30452", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_move_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30452", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_move_down_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30709", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_move_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30784", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_move_up_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30724", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_play_sign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30653", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_remove() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30465", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_remove_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30503", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_status_done() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30472", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_status_error() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30472", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property row_video_sign() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30491", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property search_erase() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30426", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property search_find() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30426", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30590", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_addcolor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30757", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_addimage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30421", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_autocropping() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30446", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_autosize() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32023", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_bg_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30468", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_cancel_load() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30418", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_fast() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32024", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_halfsize() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC32024", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_no_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30464", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_remove() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30597", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_reset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30682", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_shuffle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30519", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_slow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30519", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property slideshow_stretch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30684", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property social_facebook() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30471", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property social_googleplus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30471", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property social_twitter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30471", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.IO.UnmanagedMemoryStream.
        '''</summary>
        Public ReadOnly Property sound() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("BC30472", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property splash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30209", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property SWF() As String
            Get
                Return ResourceManager.GetString("BC30510", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tablet_amazon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30534", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tablet_apple() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30158", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tablet_google() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30155", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tablet_lenovo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30702", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tablet_more() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31043", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tablet_samsung() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30688", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tablet_sony() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31043", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property training1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30535", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trial_check() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30772", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trial_cross() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30772", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trim_left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30772", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trim_left_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30454", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trim_left_selected() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30823", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trim_pause() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30830", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trim_play() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30670", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trim_reset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30675", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trim_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30668", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trim_right_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30454", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property trim_right_selected() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30823", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property TRP() As String
            Get
                Return ResourceManager.GetString("BC30457", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property TS() As String
            Get
                Return ResourceManager.GetString("BC30467", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tv_4k_ultra_hd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30494", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tv_apple_tv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30494", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tv_apple_tv1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30477", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tv_apple_tv2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30531", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tv_full_hd_1080() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30492", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tv_hd_720() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30521", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tv_more() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30465", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tv_standard_ntsc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30531", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property tv_standard_pal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30477", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_3g2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30054", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_3gp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30565", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_asf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30127", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_avi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30051", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_bluray_disc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30146", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_divx() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30548", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_dv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30473", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_dvd_disc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30016", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_gif() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30044", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_h264() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30052", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_hevc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30433", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_m2ts() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30110", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_mkv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30059", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_mov() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30131", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_mp4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30047", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_mpg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30111", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_ogv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30120", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_rm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30128", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_ts() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30037", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_vob() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30105", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_webm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30070", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_wmv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30064", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property video_xvid() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30075", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property VOB() As String
            Get
                Return ResourceManager.GetString("BC30512", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property WAV() As String
            Get
                Return ResourceManager.GetString("BC30502", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_dailymotion() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30502", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_f4v() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31069", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_facebook() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30687", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_flickr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31061", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_flv() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30619", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_html5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30639", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_myspace() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30696", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_swf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31000", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_twitter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30527", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_vimeo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30522", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_vkontakte() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC31064", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property web_youtube() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BC30796", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property WEBM() As String
            Get
                Return ResourceManager.GetString("BC30573", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property WMA() As String
            Get
                Return ResourceManager.GetString("BC30470", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property WMV() As String
            Get
                Return ResourceManager.GetString("BC30475", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public ReadOnly Property XVID() As String
            Get
                Return ResourceManager.GetString("BC31088", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
