Namespace Configuration
''' <summary>
''' The values of one setting on each level, and the one in effect: the most specific level that
''' holds a value (UserLocal, UserRoaming, AllUser, then Application).
''' </summary>
Public Class ConfigurationSet

    Private ReadOnly mstrName As String
    Private ReadOnly mApplication As ConfigurationElement
    Private ReadOnly mAllUser As ConfigurationElement
    Private ReadOnly mUserRoaming As ConfigurationElement
    Private ReadOnly mUserLocal As ConfigurationElement

    Public Sub New(ByVal pstrName As String)
        mstrName = pstrName
        mApplication = New ConfigurationElement(pstrName)
        mAllUser = New ConfigurationElement(pstrName)
        mUserRoaming = New ConfigurationElement(pstrName)
        mUserLocal = New ConfigurationElement(pstrName)
    End Sub

    ReadOnly Property Name() As String
        Get
            Return mstrName
        End Get
    End Property
    ReadOnly Property Application() As ConfigurationElement
        Get
            Return mApplication
        End Get
    End Property
    ReadOnly Property AllUser() As ConfigurationElement
        Get
            Return mAllUser
        End Get
    End Property
    ReadOnly Property UserRoaming() As ConfigurationElement
        Get
            Return mUserRoaming
        End Get
    End Property
    ReadOnly Property UserLocal() As ConfigurationElement
        Get
            Return mUserLocal
        End Get
    End Property

    ''' <summary>
    ''' The level whose value is in effect.
    ''' </summary>
    ReadOnly Property EffectivName() As ConfigurationLevelID
        Get
            If mUserLocal.Exists Then Return ConfigurationLevelID.UserLocal
            If mUserRoaming.Exists Then Return ConfigurationLevelID.UserRoaming
            If mAllUser.Exists Then Return ConfigurationLevelID.AllUser
            Return ConfigurationLevelID.Application
        End Get
    End Property

    ''' <summary>
    ''' The element of <see cref="EffectivName"/>.
    ''' </summary>
    ReadOnly Property Effectiv() As ConfigurationElement
        Get
            Select Case EffectivName
                Case ConfigurationLevelID.UserLocal
                    Return mUserLocal
                Case ConfigurationLevelID.UserRoaming
                    Return mUserRoaming
                Case ConfigurationLevelID.AllUser
                    Return mAllUser
                Case Else
                    Return mApplication
            End Select
        End Get
    End Property

End Class
End Namespace
