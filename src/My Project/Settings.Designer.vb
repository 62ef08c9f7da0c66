Namespace My

    ''' <summary>
    ''' My.Settings: one user-scoped setting for each name the program reads or writes.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property CaptureButton() As String
            Get
                Return CType(Me("CaptureButton"), String)
            End Get
            Set(value As String)
                Me("CaptureButton") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100")>
        Public Property WaitingTime() As String
            Get
                Return CType(Me("WaitingTime"), String)
            End Get
            Set(value As String)
                Me("WaitingTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property IntervalSec() As String
            Get
                Return CType(Me("IntervalSec"), String)
            End Get
            Set(value As String)
                Me("IntervalSec") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("-1920")>
        Public Property Cutting_Left() As Integer
            Get
                Return CType(Me("Cutting_Left"), Integer)
            End Get
            Set(value As Integer)
                Me("Cutting_Left") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Cutting_Top() As Integer
            Get
                Return CType(Me("Cutting_Top"), Integer)
            End Get
            Set(value As Integer)
                Me("Cutting_Top") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("3840")>
        Public Property Cutting_Width() As Integer
            Get
                Return CType(Me("Cutting_Width"), Integer)
            End Get
            Set(value As Integer)
                Me("Cutting_Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1080")>
        Public Property Cutting_Height() As Integer
            Get
                Return CType(Me("Cutting_Height"), Integer)
            End Get
            Set(value As Integer)
                Me("Cutting_Height") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("300")>
        Public Property FormMain_Left() As Integer
            Get
                Return CType(Me("FormMain_Left"), Integer)
            End Get
            Set(value As Integer)
                Me("FormMain_Left") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("300")>
        Public Property FormMain_Top() As Integer
            Get
                Return CType(Me("FormMain_Top"), Integer)
            End Get
            Set(value As Integer)
                Me("FormMain_Top") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("580")>
        Public Property FormMain_Width() As Integer
            Get
                Return CType(Me("FormMain_Width"), Integer)
            End Get
            Set(value As Integer)
                Me("FormMain_Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("456")>
        Public Property FormMain_Height() As Integer
            Get
                Return CType(Me("FormMain_Height"), Integer)
            End Get
            Set(value As Integer)
                Me("FormMain_Height") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("300")>
        Public Property FormSetting_Left() As Integer
            Get
                Return CType(Me("FormSetting_Left"), Integer)
            End Get
            Set(value As Integer)
                Me("FormSetting_Left") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("300")>
        Public Property FormSetting_Top() As Integer
            Get
                Return CType(Me("FormSetting_Top"), Integer)
            End Get
            Set(value As Integer)
                Me("FormSetting_Top") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("550")>
        Public Property FormSetting_Width() As Integer
            Get
                Return CType(Me("FormSetting_Width"), Integer)
            End Get
            Set(value As Integer)
                Me("FormSetting_Width") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("550")>
        Public Property FormSetting_Height() As Integer
            Get
                Return CType(Me("FormSetting_Height"), Integer)
            End Get
            Set(value As Integer)
                Me("FormSetting_Height") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property FormSetting_MaximizeBox() As Boolean
            Get
                Return CType(Me("FormSetting_MaximizeBox"), Boolean)
            End Get
            Set(value As Boolean)
                Me("FormSetting_MaximizeBox") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Hidden() As Boolean
            Get
                Return CType(Me("Hidden"), Boolean)
            End Get
            Set(value As Boolean)
                Me("Hidden") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property TopMost() As Boolean
            Get
                Return CType(Me("TopMost"), Boolean)
            End Get
            Set(value As Boolean)
                Me("TopMost") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property ShadowRemove() As Boolean
            Get
                Return CType(Me("ShadowRemove"), Boolean)
            End Get
            Set(value As Boolean)
                Me("ShadowRemove") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("7")>
        Public Property ShadowDot() As Integer
            Get
                Return CType(Me("ShadowDot"), Integer)
            End Get
            Set(value As Integer)
                Me("ShadowDot") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ImageSaveFileName() As String
            Get
                Return CType(Me("ImageSaveFileName"), String)
            End Get
            Set(value As String)
                Me("ImageSaveFileName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ImageSavePathName() As String
            Get
                Return CType(Me("ImageSavePathName"), String)
            End Get
            Set(value As String)
                Me("ImageSavePathName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property SpecifyPriority() As Boolean
            Get
                Return CType(Me("SpecifyPriority"), Boolean)
            End Get
            Set(value As Boolean)
                Me("SpecifyPriority") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property TargetProcessVisible() As Boolean
            Get
                Return CType(Me("TargetProcessVisible"), Boolean)
            End Get
            Set(value As Boolean)
                Me("TargetProcessVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property TargetProcess1() As String
            Get
                Return CType(Me("TargetProcess1"), String)
            End Get
            Set(value As String)
                Me("TargetProcess1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property TargetProcess2() As String
            Get
                Return CType(Me("TargetProcess2"), String)
            End Get
            Set(value As String)
                Me("TargetProcess2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property TargetProcess3() As String
            Get
                Return CType(Me("TargetProcess3"), String)
            End Get
            Set(value As String)
                Me("TargetProcess3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property TargetProcess4() As String
            Get
                Return CType(Me("TargetProcess4"), String)
            End Get
            Set(value As String)
                Me("TargetProcess4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property TargetProcess5() As String
            Get
                Return CType(Me("TargetProcess5"), String)
            End Get
            Set(value As String)
                Me("TargetProcess5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property MySettingCount() As Integer
            Get
                Return CType(Me("MySettingCount"), Integer)
            End Get
            Set(value As Integer)
                Me("MySettingCount") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.VelteRio.My.MySettings
            Get
                Return Global.VelteRio.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
