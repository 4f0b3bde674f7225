' Declares a contract for objects that apply settings from a CustomizationManager.
Namespace Customization

    Public Interface ICustomizable
        Sub Customize(ByVal pManager As CustomizationManager)
    End Interface

End Namespace
