Option Strict On
Option Explicit On

Namespace My

    ' The program's user settings. My.Application saves them on exit, as SaveMySettingsOnExit asks.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)
        Private Shared addedHandler As Boolean
        Private Shared addedHandlerLockObject As New Object

        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        ''' <summary>
        ''' Mono writes a collection setting only when it was set anew, and writes it empty when it
        ''' was changed in place, as FOptions changes the audit columns; setting them again first
        ''' keeps their entries.
        ''' </summary>
        Public Overrides Sub Save()
            Me("DimAuditColumns") = Me("DimAuditColumns")
            Me("FactAuditColumns") = Me("FactAuditColumns")
            MyBase.Save()
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProjectPath() As String
            Get
                Return CType(Me("ProjectPath"), String)
            End Get
            Set(ByVal value As String)
                Me("ProjectPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastVersionRun() As String
            Get
                Return CType(Me("LastVersionRun"), String)
            End Get
            Set(ByVal value As String)
                Me("LastVersionRun") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastModelPath1() As String
            Get
                Return CType(Me("LastModelPath1"), String)
            End Get
            Set(ByVal value As String)
                Me("LastModelPath1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastModelPath2() As String
            Get
                Return CType(Me("LastModelPath2"), String)
            End Get
            Set(ByVal value As String)
                Me("LastModelPath2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastModelPath3() As String
            Get
                Return CType(Me("LastModelPath3"), String)
            End Get
            Set(ByVal value As String)
                Me("LastModelPath3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastModelPath4() As String
            Get
                Return CType(Me("LastModelPath4"), String)
            End Get
            Set(ByVal value As String)
                Me("LastModelPath4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastModelPath5() As String
            Get
                Return CType(Me("LastModelPath5"), String)
            End Get
            Set(ByVal value As String)
                Me("LastModelPath5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Normal")> _
        Public Property WindowState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("WindowState"), Global.System.Windows.Forms.FormWindowState)
            End Get
            Set(ByVal value As Global.System.Windows.Forms.FormWindowState)
                Me("WindowState") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WindowHeight() As Integer
            Get
                Return CType(Me("WindowHeight"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("WindowHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WindowWidth() As Integer
            Get
                Return CType(Me("WindowWidth"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("WindowWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WindowX() As Integer
            Get
                Return CType(Me("WindowX"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("WindowX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property WindowY() As Integer
            Get
                Return CType(Me("WindowY"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("WindowY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property RendererType() As Integer
            Get
                Return CType(Me("RendererType"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RendererType") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property OpenLastModel() As Boolean
            Get
                Return CType(Me("OpenLastModel"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("OpenLastModel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Autosave() As Boolean
            Get
                Return CType(Me("Autosave"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Autosave") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ShowGUIDS() As Boolean
            Get
                Return CType(Me("ShowGUIDS"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ShowGUIDS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AutoExpandNodes() As Boolean
            Get
                Return CType(Me("AutoExpandNodes"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AutoExpandNodes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ShowColumnMetadata() As Boolean
            Get
                Return CType(Me("ShowColumnMetadata"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ShowColumnMetadata") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?><ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><string>ETL_ID|int</string><string>ETL_StartDate|int</string><string>ETL_EndDate|int</string><string>ETL_UpdatedBy|varchar(20)</string><string>ETL_RowChangeReason|varchar(20)</string><string>ETL_ETLDate|datetime</string></ArrayOfString>")> _
        Public Property DimAuditColumns() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("DimAuditColumns"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("DimAuditColumns") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?><ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><string>ETL_ID|int</string><string>ETL_StartDate|int</string><string>ETL_EndDate|int</string><string>ETL_UpdatedBy|varchar(20)</string><string>ETL_RowIsCurrent|bit</string><string>ETL_ETLDate|datetime</string></ArrayOfString>")> _
        Public Property FactAuditColumns() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("FactAuditColumns"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("FactAuditColumns") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.DModeller.My.MySettings
            Get
                Return Global.DModeller.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
