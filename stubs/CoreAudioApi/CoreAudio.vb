' Stand-in for CoreAudioApi: one in-memory playback device whose master level and mute all device objects share.
Public Enum EDataFlow
    eRender
End Enum

Public Enum ERole
    eMultimedia
End Enum

Public Class MMDeviceEnumerator
    Public Function GetDefaultAudioEndpoint(dataFlow As EDataFlow, role As ERole) As MMDevice
        Return New MMDevice
    End Function
End Class

Public Class MMDevice
    Public ReadOnly Property AudioEndpointVolume As New AudioEndpointVolume
End Class

Public Class AudioEndpointVolume
    Private Shared _level As Single = 1.0F
    Private Shared _mute As Boolean

    Public Property MasterVolumeLevelScalar As Single
        Get
            Return _level
        End Get
        Set(value As Single)
            ' Any value is kept; the real endpoint refuses levels outside 0 to 1.
            _level = value
        End Set
    End Property

    Public Property Mute As Boolean
        Get
            Return _mute
        End Get
        Set(value As Boolean)
            _mute = value
        End Set
    End Property
End Class
