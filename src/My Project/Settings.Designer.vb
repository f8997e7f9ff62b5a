'------------------------------------------------------------------------------
' My.Settings: the user settings the program reads and writes (see Settings.settings).
'------------------------------------------------------------------------------


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1050, 610")>
        Public Property mySize() As Global.System.Drawing.Size
            Get
                Return CType(Me("mySize"), Global.System.Drawing.Size)
            End Get
            Set(value As Global.System.Drawing.Size)
                Me("mySize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("100, 60")>
        Public Property myLoc() As Global.System.Drawing.Point
            Get
                Return CType(Me("myLoc"), Global.System.Drawing.Point)
            End Get
            Set(value As Global.System.Drawing.Point)
                Me("myLoc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Normal")>
        Public Property myState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("myState"), Global.System.Windows.Forms.FormWindowState)
            End Get
            Set(value As Global.System.Windows.Forms.FormWindowState)
                Me("myState") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>
        Public Property addFiles() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("addFiles"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("addFiles") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>
        Public Property oWrite() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("oWrite"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("oWrite") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>
        Public Property loadSaved() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("loadSaved"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("loadSaved") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>
        Public Property saveLog() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("saveLog"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("saveLog") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>
        Public Property appendLog() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("appendLog"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("appendLog") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>
        Public Property appendLogSave() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("appendLogSave"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("appendLogSave") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>
        Public Property onTop() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("onTop"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("onTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>
        Public Property saveAll() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("saveAll"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("saveAll") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>
        Public Property StolCB() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("StolCB"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("StolCB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Unchecked")>
        Public Property EditPlanCB() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("EditPlanCB"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("EditPlanCB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Checked")>
        Public Property EditSaveCB() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("EditSaveCB"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("EditSaveCB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Indeterminate")>
        Public Property F4W2Lib() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("F4W2Lib"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("F4W2Lib") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Indeterminate")>
        Public Property FITSLib() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("FITSLib"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("FITSLib") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Indeterminate")>
        Public Property LibLib() As Global.System.Windows.Forms.CheckState
            Get
                Return CType(Me("LibLib"), Global.System.Windows.Forms.CheckState)
            End Get
            Set(value As Global.System.Windows.Forms.CheckState)
                Me("LibLib") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Input")>
        Public Property lastTBFolderOut() As Global.System.String
            Get
                Return CType(Me("lastTBFolderOut"), Global.System.String)
            End Get
            Set(value As Global.System.String)
                Me("lastTBFolderOut") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property explorerPath() As Global.System.String
            Get
                Return CType(Me("explorerPath"), Global.System.String)
            End Get
            Set(value As Global.System.String)
                Me("explorerPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Details")>
        Public Property ViewMode() As Global.Microsoft.WindowsAPICodePack.Controls.ExplorerBrowserViewMode
            Get
                Return CType(Me("ViewMode"), Global.Microsoft.WindowsAPICodePack.Controls.ExplorerBrowserViewMode)
            End Get
            Set(value As Global.Microsoft.WindowsAPICodePack.Controls.ExplorerBrowserViewMode)
                Me("ViewMode") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.TORDAREX.My.MySettings
            Get
                Return Global.TORDAREX.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
