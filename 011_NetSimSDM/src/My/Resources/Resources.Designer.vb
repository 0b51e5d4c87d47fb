Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NetSimSDM.Resources", GetType(Resources).Assembly)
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
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property _128mb_sdf() As String
            Get
                Return ResourceManager.GetString("128mb.sdf", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _802status() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_802status", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property access_rule_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("access_rule_icon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_inspec_left_fade() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_inspec_left_fade", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_inspec_left_fade1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_inspec_left_fade1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_inspec_left_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_inspec_left_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_inspec_left_norm1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_inspec_left_norm1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_inspec_right_fade() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_inspec_right_fade", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_inspec_right_fade1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_inspec_right_fade1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_inspec_right_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_inspec_right_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_inspec_right_norm1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_inspec_right_norm1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_left_fade() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_left_fade", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_left_fade1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_left_fade1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_left_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_left_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_left_norm1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_left_norm1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_right_fade() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_right_fade", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_right_fade1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_right_fade1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_right_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_right_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property acl_right_norm1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acl_right_norm1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property addtasks() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("addtasks", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property addtasks_device_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("addtasks_device_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property addtasks_device_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("addtasks_device_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property addtasks_pw_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("addtasks_pw_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property addtasks_pw_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("addtasks_pw_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property addtaskssm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("addtaskssm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ApplicationTitle() As String
            Get
                Return ResourceManager.GetString("ApplicationTitle", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property apply_firewall_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apply_firewall_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property apply_firewall_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apply_firewall_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_addwitharrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec-addwitharrow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_applications_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_applications_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_applications_folderclosed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_applications_folderclosed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_applications_folderopen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_applications_folderopen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_applications_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_applications_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_content_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_content_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_content_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_content_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_email_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_email_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_email_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_email_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_general_addwitharrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_general_addwitharrow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_general_dotswitharrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_general_dotswitharrow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_header_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_header_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_header_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_header_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_http_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_http_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_http_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_http_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_im_aim() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_im_aim", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_im_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_im_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_im_msn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_im_msn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_im_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_im_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_im_yahoo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_im_yahoo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_p2p_bt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_p2p_bt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_p2p_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_p2p_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_p2p_edonkey() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_p2p_edonkey", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_p2p_gnutella() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_p2p_gnutella", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_p2p_kazaa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_p2p_kazaa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_p2p_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_p2p_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_url_filter_servers_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_url_filter_servers_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_url_filter_servers_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_url_filter_servers_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_url_filtering_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_url_filtering_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property appsec_url_filtering_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("appsec_url_filtering_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Background", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property blank() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blank", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property bluecheck2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bluecheck2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property bosonlogoSized2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bosonlogoSized2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_dns_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_dns_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_dns_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_dns_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_dns_up_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_dns_up_disabled", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_general_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_general_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_general_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_general_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_settings_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_settings_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_settings_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_settings_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_settings_up_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_settings_up_disabled", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_tunneling_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_tunneling_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_tunneling_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_tunneling_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_update_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_update_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_update_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_update_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_update_up_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_update_up_disabled", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_xauth_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_xauth_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_xauth_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_xauth_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property btn_xauth_up_disabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_xauth_up_disabled", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property button_view_option() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("button_view_option", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cautionlrg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cautionlrg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property cautionsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cautionsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property changed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("changed", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property collapseDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("collapseDown", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property config() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("config", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DeliveryProgress() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DeliveryProgress", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property doubledownarrowsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("doubledownarrowsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property expandUp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("expandUp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_advanced_img() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-advanced-img", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_app_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_app_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_app_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_app_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_copy_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-copy_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_copy_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-copy_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_create_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_create_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_create_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_create_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_cut_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-cut_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_cut_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-cut_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_edit_details_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_edit_details_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_edit_details_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_edit_details_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_edit_details_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_edit_details_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_edit_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_edit_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_edit_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_edit_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_edit_up1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_edit_up1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_globalsettings_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-globalsettings_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_globalsettings_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-globalsettings_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_green_check() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-green_check", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_img() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_img", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_logging() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_logging", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_paste_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-paste_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_paste_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-paste_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_red_x() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl-red_x", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallandacl_trans() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallandacl_trans", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallssm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallssm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallstatus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallstatus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property firewallstatussm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("firewallstatussm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FirewallWizard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FirewallWizard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property foldersm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("foldersm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property greencheck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("greencheck", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property greenchecknocircle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("greenchecknocircle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property greendot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("greendot", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property greenprogressbar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("greenprogressbar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property greenprogressbg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("greenprogressbg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property greenup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("greenup", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HelpLink() As String
            Get
                Return ResourceManager.GetString("HelpLink", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property home() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("home", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property HorizontalBar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HorizontalBar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property import_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("import-hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property import_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("import-norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property information() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("information", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property inspec_left_fade() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inspec_left_fade", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property inspec_left_fade1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inspec_left_fade1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property inspec_left_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inspec_left_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property inspec_left_norm1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inspec_left_norm1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property inspec_right_fade() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inspec_right_fade", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property inspec_right_fade1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inspec_right_fade1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property inspec_right_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inspec_right_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property inspec_right_norm1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inspec_right_norm1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property inspection_rule_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("inspection_rule_icon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_add_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_add_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_add_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_add_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_createconnection_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_createconnection_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_createconnection_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_createconnection_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_delete_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_delete_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_delete_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_delete_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_details_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_details_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_details_down_highlight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon-details-down-highlight", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_details_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_details_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_details_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_details_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_disable_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_disable_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_disable_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_disable_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_dslcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_dslcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_edit_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_edit_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_edit_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_edit_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_editconnection_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_editconnection_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_editconnection_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_editconnection_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_enable_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_enable_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_enable_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_enable_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_globeshadow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_globeshadow", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_lan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_lan", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_serial() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_serial", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_summary_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_summary_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_summary_down_highlight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon-summary-down-highlight", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_summary_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_summary_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_summary_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_summary_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_testconnection_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_testconnection_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandcon_vpnhome_ldg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandcon_vpnhome_ldg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intandconsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intandconsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_create_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_create_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_create_img() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_create_img", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_create_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_create_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_edit_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_edit_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_edit_global_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_edit_global_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_edit_global_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_edit_global_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_edit_ipsbtn_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_edit_ipsbtn_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_edit_ipsbtn_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_edit_ipsbtn_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_edit_sig_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_edit_sig_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_edit_sig_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_edit_sig_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_edit_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_edit_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_sec_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_sec_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intprev_sec_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intprev_sec_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intropreventionsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intropreventionsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intstatus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intstatus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property intstatussm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("intstatussm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ipsstatus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ipsstatus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property IPSWizard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("IPSWizard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property largecaution() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("largecaution", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property LoadStatus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LoadStatus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property LogFileName() As String
            Get
                Return ResourceManager.GetString("LogFileName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property logging() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logging", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property logging_appsec_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logging_appsec_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property logging_appsec_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logging_appsec_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property logging_fwlog_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logging_fwlog_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property logging_fwlog_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logging_fwlog_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property logging_sdee_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logging_sdee_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property logging_sdee_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logging_sdee_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property logging_syslog_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logging_syslog_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property logging_syslog_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logging_syslog_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property loggingsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("loggingsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property monitor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monitor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property monitor_gray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("monitor_gray", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property nac() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nac", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property nacstatus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nacstatus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property nat() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nat", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property netsim() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("netsim", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property originating_traffic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("originating_traffic", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property overview() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("overview", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property overviewsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("overviewsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qos() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qos", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qos_create_diagram() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qos_create_diagram", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qos_createpolicy_bc_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qos_createpolicy_bc_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qos_createpolicy_bc_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qos_createpolicy_bc_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qos_createpolicy_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qos_createpolicy_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qos_createpolicy_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qos_createpolicy_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qos_createpolicy_realtime_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qos_createpolicy_realtime_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qos_createpolicy_realtime_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qos_createpolicy_realtime_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qos_editpolicy_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qos_editpolicy_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qos_editpolicy_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qos_editpolicy_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property QoSCommandTemplate() As String
            Get
                Return ResourceManager.GetString("QoSCommandTemplate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property qossm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qossm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qosstatus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qosstatus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qosstatussm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qosstatussm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property QoSSummaryTemplate() As String
            Get
                Return ResourceManager.GetString("QoSSummaryTemplate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property QoSWizard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QoSWizard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property RandomSignaturesCSV() As String
            Get
                Return ResourceManager.GetString("RandomSignaturesCSV", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property reddown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reddown", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property reddsiabled() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reddsiabled", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property redx() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redx", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property refresh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("refresh", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property returning_traffic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("returning_traffic", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property router() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("router", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property router_brick_originate() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("router_brick_originate", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property router_brick_return() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("router_brick_return", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property router_plain_originate() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("router_plain_originate", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property router_plain_return() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("router_plain_return", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property routing() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("routing", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property routingsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("routingsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("save", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property search() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("search", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property secaudit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("secaudit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property secaudit_img() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("secaudit_img", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property secaudit_transimg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("secaudit_transimg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property secauditsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("secauditsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SelectAll_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectAll-hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SelectAll_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectAll-norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SignatureChangedIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SignatureChangedIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SignatureUnChangedIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SignatureUnChangedIcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property tabbg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tabbg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property tinydown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tinydown", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property tinyup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tinyup", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property trafficstatus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("trafficstatus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property undelete_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("undelete_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property undelete_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("undelete_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property undeleteAll_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("undeleteAll_hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property undeleteAll_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("undeleteAll_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VerticalBar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VerticalBar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_configezvpn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_configezvpn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_create_sitetosite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_create_sitetosite", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_createezserver_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_createezserver_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_createezserver_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_createezserver_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_creates2s_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_creates2s_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_creates2s_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_creates2s_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_easyvpnserver_auth() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_easyvpnserver_auth", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_editezserver_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_editezserver_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_editezserver_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_editezserver_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_edits2s_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_edits2s_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpn_edits2s_norm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpn_edits2s_norm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VPNEnableAAA() As String
            Get
                Return ResourceManager.GetString("VPNEnableAAA", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VPNServerCommandTemplate() As String
            Get
                Return ResourceManager.GetString("VPNServerCommandTemplate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VPNServerGAAndGP1() As String
            Get
                Return ResourceManager.GetString("VPNServerGAAndGP1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VPNServerGAAndGP2() As String
            Get
                Return ResourceManager.GetString("VPNServerGAAndGP2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VPNServerGAAndGP3() As String
            Get
                Return ResourceManager.GetString("VPNServerGAAndGP3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VPNServerXAuth1() As String
            Get
                Return ResourceManager.GetString("VPNServerXAuth1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VPNServerXAuth2() As String
            Get
                Return ResourceManager.GetString("VPNServerXAuth2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property VPNServerXAuth3() As String
            Get
                Return ResourceManager.GetString("VPNServerXAuth3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property vpnsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpnsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpnstatus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpnstatus", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpnstatussm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpnstatussm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VPNTREE_Folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VPNTREE_Folder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property vpntreeviewsm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vpntreeviewsm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VpnTroubleDetails() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VpnTroubleDetails", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VpnTroubleDetailsDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VpnTroubleDetailsDown", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VpnTroubleDetailsDownHover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VpnTroubleDetailsDownHover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VpnTroubleDetailsUp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VpnTroubleDetailsUp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VpnTroubleSummary() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VpnTroubleSummary", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VpnTroubleSummaryDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VpnTroubleSummaryDown", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VpnTroubleSummaryDownHover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VpnTroubleSummaryDownHover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VpnTroubleSummaryUp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VpnTroubleSummaryUp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property VPNWizard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VPNWizard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
