Imports System.ComponentModel

Namespace Extensions
Public Module ControlExtensions

    ''' <summary>
    ''' True when the control is being edited in a designer. DesignMode is False in constructors and
    ''' in controls nested in a user control, so the licence usage mode and the sites of the
    ''' parents are checked as well.
    ''' </summary>
    ''' <param name="designMode">The DesignMode of the control.</param>
    <Runtime.CompilerServices.Extension()>
    Public Function IsDesignTime(control As Control, designMode As Boolean) As Boolean
        If designMode OrElse LicenseManager.UsageMode = LicenseUsageMode.Designtime Then Return True
        Dim parent As Control = control
        While parent IsNot Nothing
            If parent.Site IsNot Nothing AndAlso parent.Site.DesignMode Then Return True
            parent = parent.Parent
        End While
        Return False
    End Function

End Module
End Namespace
