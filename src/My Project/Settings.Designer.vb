Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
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
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property lastDriveNumber() As Integer
            Get
                Return CType(Me("lastDriveNumber"), Integer)
            End Get
            Set
                Me("lastDriveNumber") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("561, 511")> _
        Public Property lastMainFormSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("lastMainFormSize"), Global.System.Drawing.Size)
            End Get
            Set
                Me("lastMainFormSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property lastFolderSelection() As String
            Get
                Return CType(Me("lastFolderSelection"), String)
            End Get
            Set
                Me("lastFolderSelection") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property lastSaveWaveform() As String
            Get
                Return CType(Me("lastSaveWaveform"), String)
            End Get
            Set
                Me("lastSaveWaveform") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastSaveImage() As String
            Get
                Return CType(Me("LastSaveImage"), String)
            End Get
            Set
                Me("LastSaveImage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastTreeNodeSelection() As String
            Get
                Return CType(Me("LastTreeNodeSelection"), String)
            End Get
            Set
                Me("LastTreeNodeSelection") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastBatchFolder() As String
            Get
                Return CType(Me("LastBatchFolder"), String)
            End Get
            Set
                Me("LastBatchFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property EjectCDAfterProcessing() As Boolean
            Get
                Return CType(Me("EjectCDAfterProcessing"), Boolean)
            End Get
            Set
                Me("EjectCDAfterProcessing") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DoNotDeleteWave() As Boolean
            Get
                Return CType(Me("DoNotDeleteWave"), Boolean)
            End Get
            Set
                Me("DoNotDeleteWave") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LastBatchGenerateImage() As Boolean
            Get
                Return CType(Me("LastBatchGenerateImage"), Boolean)
            End Get
            Set
                Me("LastBatchGenerateImage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LastBatchSubfolders() As Boolean
            Get
                Return CType(Me("LastBatchSubfolders"), Boolean)
            End Get
            Set
                Me("LastBatchSubfolders") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property LastBatchSkipprevious() As Boolean
            Get
                Return CType(Me("LastBatchSkipprevious"), Boolean)
            End Get
            Set
                Me("LastBatchSkipprevious") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property DrawTrackBoundaries() As Boolean
            Get
                Return CType(Me("DrawTrackBoundaries"), Boolean)
            End Get
            Set
                Me("DrawTrackBoundaries") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Lime")> _
        Public Property WaveformColor1() As Global.System.Drawing.Color
            Get
                Return CType(Me("WaveformColor1"), Global.System.Drawing.Color)
            End Get
            Set
                Me("WaveformColor1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")> _
        Public Property WaveformColor2() As Global.System.Drawing.Color
            Get
                Return CType(Me("WaveformColor2"), Global.System.Drawing.Color)
            End Get
            Set
                Me("WaveformColor2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("DeepSkyBlue")> _
        Public Property WaveformColor3() As Global.System.Drawing.Color
            Get
                Return CType(Me("WaveformColor3"), Global.System.Drawing.Color)
            End Get
            Set
                Me("WaveformColor3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Yellow")> _
        Public Property WaveformColor4() As Global.System.Drawing.Color
            Get
                Return CType(Me("WaveformColor4"), Global.System.Drawing.Color)
            End Get
            Set
                Me("WaveformColor4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("800, 400")> _
        Public Property WaveformSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("WaveformSize"), Global.System.Drawing.Size)
            End Get
            Set
                Me("WaveformSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("https://example.com/")> _
        Public Property WebSiteURL() As String
            Get
                Return CType(Me("WebSiteURL"), String)
            End Get
            Set
                Me("WebSiteURL") = value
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
        Friend ReadOnly Property Settings() As Global.CDWaveform.My.MySettings
            Get
                Return Global.CDWaveform.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
