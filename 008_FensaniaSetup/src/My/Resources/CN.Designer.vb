Namespace My.Resources

    '''<summary>
    '''  The Chinese (simplified) texts of the setup (CN.resx), the same keys as DE and EN; WizardApplication
    '''  reads them through the ResourceManager for LCID 4.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class CN

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Fensania.Setup.CN", GetType(CN).Assembly)
                End If
                Return resourceMan
            End Get
        End Property
    End Class
End Namespace
