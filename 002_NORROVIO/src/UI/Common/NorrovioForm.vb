' Base forms that are themed with ControlDefaultNORROVIO in the designer but get an empty theme
' name at run time, open centered on screen and enable Telerik's initial DPI scaling. On the first
' run-time load the form is fitted to the current screen and passed to ImageScalingHelper, and
' then EndInit runs again so the title bar is pinned to the real non-client height. DpiUnawareForm
' derives from it and creates its window handle under an unaware DPI context, then restores the
' thread's previous DPI settings.
Imports Nova.UI.Extensions
Imports System.ComponentModel
Imports NORROVIO.Extensions
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Namespace UI.Common

    Public Class NorrovioForm
        Inherits RadForm

        Private _initialized As Boolean

        Public Sub New()
            MyBase.New()
            ' This is a shared Telerik setting, so constructing any NorrovioForm turns it on for
            ' every RadForm.
            RadControl.EnableRadFormInitialDpiScaling = True

            StartPosition = FormStartPosition.CenterScreen
            ' This assignment goes through the shadowing setter below, so at run time the base
            ' receives an empty name rather than this one.
            ThemeName = "ControlDefaultNORROVIO"

            Me.SetDefaultIcon()
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)

            ' --------------------------------------------------------------------
            ' Perform final adjustments to form once DPI scaling is complete
            ' --------------------------------------------------------------------
            If Not _initialized AndAlso Not Me.IsDesignTime(DesignMode) Then
                Me.FitToCurrentScreen()
                Helpers.ImageScalingHelper.ScaleImages(Me)
                _initialized = True

                ' Called a second time here, after fitting and scaling, so the title bar height is
                ' measured from the final window geometry.
                Me.EndInit()
            End If

        End Sub

        <DefaultValue("ControlDefaultNORROVIO")>
        Public Shadows Property ThemeName() As String
            Get
                Return MyBase.ThemeName
            End Get
            Set(ByVal value As String)
                ' Outside design time the assigned name is discarded, so run-time forms never
                ' carry a theme name set through this property.
                MyBase.ThemeName = If(Me.IsDesignTime(DesignMode), value, "")
            End Set
        End Property

        Public Overrides Sub EndInit()
            ' AllowTheming follows design mode, so the title bar is sized by hand only at run
            ' time.
            AllowTheming = Me.IsDesignTime(DesignMode)
            MyBase.EndInit()

            If Not AllowTheming Then
                Dim screenRectangle = RectangleToScreen(ClientRectangle)
                ' The height is the gap between the form's top edge and its client area in screen
                ' coordinates, e.g. Top 100 and client top 131 gives 31; fixing both MinSize and
                ' MaxSize to it locks the title bar to that height.
                Dim titlebarHeight As Integer = screenRectangle.Top - Top
                FormElement.TitleBar.MinSize = New Size(0, titlebarHeight)
                FormElement.TitleBar.MaxSize = New Size(0, titlebarHeight)
            End If
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Helpers.ImageScalingHelper.Unregister(Me)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Public Class DpiUnawareForm
        Inherits NorrovioForm

        Private Enum DpiHostingBehavior
            Invalid = -1
            [Default] = 0
            Mixed = 1
        End Enum

        ''' <summary>
        ''' These are the Windows DPI_AWARENESS_CONTEXT pseudo-handle values, which are passed to
        ''' the API as IntPtr.
        ''' </summary>
        Private Enum DpiAwarenessContext
            Undefined = 0
            Unaware = -1
            SystemAware = -2
            PerMonitorAware = -3
            PerMonitorAwareV2 = -4
            UnawareGdiScaled = -5
        End Enum

        ' These are the P/Invoke methods.
        <Runtime.InteropServices.DllImport("user32.dll")>
        Private Shared Function SetThreadDpiHostingBehavior(value As DpiHostingBehavior) As DpiHostingBehavior
        End Function

        <Runtime.InteropServices.DllImport("user32.dll")>
        Private Shared Function SetThreadDpiAwarenessContext(value As IntPtr) As IntPtr
        End Function

        Protected Overrides Sub CreateHandle()

            ' In the designer the handle is created normally, with no change to the thread's DPI
            ' state.
            If Me.IsDesignTime(DesignMode) Then
                MyBase.CreateHandle()
                Return
            End If

            ' Mixed hosting lets this thread create a window whose DPI awareness differs from
            ' other windows on the thread; both calls return the previous setting so it can be put
            ' back.
            Dim previousBehavior = SetThreadDpiHostingBehavior(DpiHostingBehavior.Mixed)
            Dim previousContext = SetThreadDpiAwarenessContext(New IntPtr(DpiAwarenessContext.Unaware))

            Try
                MyBase.CreateHandle()
            Finally
                ' Restored in reverse order in Finally, so the thread regains its original
                ' awareness even if CreateHandle throws.
                SetThreadDpiAwarenessContext(previousContext)
                SetThreadDpiHostingBehavior(previousBehavior)
            End Try

        End Sub

    End Class

End Namespace
