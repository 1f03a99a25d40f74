' Keeps one shared, synchronized settings object and hands it out through Default. In Windows
' Forms builds, the first read of Default hooks application shutdown. Settings are then saved on
' exit when the application allows it, and that save runs through the Save override below.
Namespace My
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    ''' <summary>
    ''' Synchronized wraps the instance so that property reads and writes from several threads are
    ''' serialized.
    ''' </summary>
    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
    
#Region "Funktion zum automatischen Speichern von My.Settings"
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
               ' The flag is checked again inside the lock so that two threads reading Default at
               ' once cannot both add the handler, which would save twice at shutdown.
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

    ''' <summary>
    ''' Mono writes a setting that was never read as empty, which then hides its default on the next
    ''' start. Each setting is read once before saving, so its default is written.
    ''' </summary>
    Public Overrides Sub Save()
        For Each pSetting As Global.System.Configuration.SettingsProperty In Me.Properties
            Me(pSetting.Name) = Me(pSetting.Name)
        Next
        MyBase.Save()
    End Sub
End Class
End Namespace
