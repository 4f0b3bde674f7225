Namespace My.Resources

    '''<summary>
    '''  The pictures of the setup (Resources.resx): the head image of the step windows.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Resources

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Fensania.Setup.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property NORROVIO_Icon_Schriftzug() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NORROVIO_Icon_Schriftzug"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
