Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("LDAP://localhost/")> _
        Public Property LDAPHostName() As String
            Get
                Return CType(Me("LDAPHostName"), String)
            End Get
            Set(ByVal value As String)
                Me("LDAPHostName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("OU=Managed,DC=example,DC=local")> _
        Public Property LDAPOUDN() As String
            Get
                Return CType(Me("LDAPOUDN"), String)
            End Get
            Set(ByVal value As String)
                Me("LDAPOUDN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Managed Users")> _
        Public Property UserManagementTargetGroupCN() As String
            Get
                Return CType(Me("UserManagementTargetGroupCN"), String)
            End Get
            Set(ByVal value As String)
                Me("UserManagementTargetGroupCN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Pending Disable Users")> _
        Public Property UserManagementPendingDisableGroupCN() As String
            Get
                Return CType(Me("UserManagementPendingDisableGroupCN"), String)
            End Get
            Set(ByVal value As String)
                Me("UserManagementPendingDisableGroupCN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property UserManagementStaleLogonDays() As Integer
            Get
                Return CType(Me("UserManagementStaleLogonDays"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("UserManagementStaleLogonDays") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property UserManagementStaleModifiedDays() As Integer
            Get
                Return CType(Me("UserManagementStaleModifiedDays"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("UserManagementStaleModifiedDays") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.EditorAttribute("System.Windows.Forms.Design.StringCollectionEditor, System.Design, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", GetType(Global.System.Drawing.Design.UITypeEditor)), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")> _
        Public Property UserManagementAttributeCleanupExcludedGroups() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("UserManagementAttributeCleanupExcludedGroups"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("UserManagementAttributeCleanupExcludedGroups") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("AttributeCleanupSets.xml")> _
        Public Property UserManagementAttributeCleanupSetPath() As String
            Get
                Return CType(Me("UserManagementAttributeCleanupSetPath"), String)
            End Get
            Set(ByVal value As String)
                Me("UserManagementAttributeCleanupSetPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Managed Computers")> _
        Public Property ComputerManagementTargetGroupCN() As String
            Get
                Return CType(Me("ComputerManagementTargetGroupCN"), String)
            End Get
            Set(ByVal value As String)
                Me("ComputerManagementTargetGroupCN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Pending Disable Computers")> _
        Public Property ComputerManagementPendingDisableGroupCN() As String
            Get
                Return CType(Me("ComputerManagementPendingDisableGroupCN"), String)
            End Get
            Set(ByVal value As String)
                Me("ComputerManagementPendingDisableGroupCN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("WS")> _
        Public Property ComputerManagementNamePrefix() As String
            Get
                Return CType(Me("ComputerManagementNamePrefix"), String)
            End Get
            Set(ByVal value As String)
                Me("ComputerManagementNamePrefix") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property ComputerManagementStaleLogonDays() As Integer
            Get
                Return CType(Me("ComputerManagementStaleLogonDays"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ComputerManagementStaleLogonDays") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("90")> _
        Public Property ComputerManagementStaleModifiedDays() As Integer
            Get
                Return CType(Me("ComputerManagementStaleModifiedDays"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ComputerManagementStaleModifiedDays") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.EditorAttribute("System.Windows.Forms.Design.StringCollectionEditor, System.Design, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", GetType(Global.System.Drawing.Design.UITypeEditor)), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")> _
        Public Property ComputerManagementAttributeCleanupExcludedGroups() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("ComputerManagementAttributeCleanupExcludedGroups"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(ByVal value As Global.System.Collections.Specialized.StringCollection)
                Me("ComputerManagementAttributeCleanupExcludedGroups") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("ComputerAttributeCleanupSets.xml")> _
        Public Property ComputerManagementAttributeCleanupSetPath() As String
            Get
                Return CType(Me("ComputerManagementAttributeCleanupSetPath"), String)
            End Get
            Set(ByVal value As String)
                Me("ComputerManagementAttributeCleanupSetPath") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.ADSupportTools.My.MySettings
            Get
                Return Global.ADSupportTools.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
