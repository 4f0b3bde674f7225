' Scales images to the current display in two ways, walking the child controls of a given parent.
' For NorrovioPictureBox controls, an image larger than the box is shrunk to the box size. A
' shared ImageChanged handler is attached so that images assigned later are shrunk too, until
' Unregister removes it. For RadControls, every ImagePrimitive that has a MaxSize and sits under a
' whitelisted ancestor element is rescaled to that MaxSize and pinned there. Both paths use
' FindControls, which never descends into a NorrovioControl, and the class keeps no state apart
' from the event subscriptions.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Windows.Forms
Imports System.Drawing
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports Telerik.WinControls
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI

Namespace Helpers
    ''' --------------------------------------------------------------------------------
    ''' <summary>Helper class for scaling images in <see cref="RadControl"/>s and
    ''' <see cref="NorrovioPictureBox"/>s.
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Public NotInheritable Class ImageScalingHelper
        ''' <summary>
        ''' A primitive is rescaled only if some ancestor is one of these types or derives from one,
        ''' since the check uses IsAssignableFrom.
        ''' </summary>
        Private Shared ReadOnly AncestorWhitelist As Type() = {
                GetType(RadButtonItem),
                GetType(RadDropDownButtonElement)
            }

        ''' <summary>
        ''' All members are Shared, so instances are never needed.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' --------------------------------------------------------------------------------
        ''' <summary> Scales images in the <paramref name="parent"/> and its child controls.
        ''' </summary>
        ''' <param name="parent">Control whose images are scaled.</param>
        ''' --------------------------------------------------------------------------------
        Public Shared Sub ScaleImages(parent As Control)
            DownScalePictureBoxImages(parent)
            ScaleRadControlImages(parent)
        End Sub

        ''' --------------------------------------------------------------------------------
        ''' <summary> Unregisters the components in the <paramref name="parent"/> and its
        ''' child controls; used so that an already parented control may not rescale the
        ''' images anymore.</summary>
        ''' <param name="parent">Control to unregister.</param>
        ''' --------------------------------------------------------------------------------
        Public Shared Sub Unregister(parent As Control)
            ' The image is shrunk once more before the handler is removed, so the image left in
            ' place still fits the box.
            For Each pictureBox In FindControls(Of NorrovioPictureBox)(parent)
                DownScalePictureBoxImage(pictureBox)
                RemoveHandler pictureBox.ImageChanged, AddressOf PictureBox_ImageChanged
            Next
        End Sub

        Private Shared Sub DownScalePictureBoxImages(parent As Control)
            For Each pictureBox In FindControls(Of NorrovioPictureBox)(parent)
                ' The handler is attached before the first shrink, so the box keeps being watched
                ' even when its current image already fits.
                AddHandler pictureBox.ImageChanged, AddressOf PictureBox_ImageChanged
                DownScalePictureBoxImage(pictureBox)
            Next
        End Sub

        Private Shared Sub DownScalePictureBoxImage(pictureBox As NorrovioPictureBox)
            ' Images that already fit are left alone, so this path only shrinks and never
            ' enlarges.
            If pictureBox.Image Is Nothing OrElse
               pictureBox.Image.Size.FitsInto(pictureBox.Size) Then Return

            ' Detaching the handler around the assignment stops the ImageChanged raised by this
            ' very assignment from calling back into this method.
            RemoveHandler pictureBox.ImageChanged, AddressOf PictureBox_ImageChanged
            pictureBox.Image = pictureBox.Image.Scale(pictureBox, pictureBox.Size)
            AddHandler pictureBox.ImageChanged, AddressOf PictureBox_ImageChanged
        End Sub

        ''' <summary>
        ''' Every subscribed picture box shares this single handler, so sender identifies which box
        ''' changed.
        ''' </summary>
        Private Shared Sub PictureBox_ImageChanged(sender As Object, e As EventArgs)
            DownScalePictureBoxImage(CType(sender, NorrovioPictureBox))
        End Sub

        Private Shared Sub ScaleRadControlImages(parent As Control)
            ' Distinct keeps a primitive reached through more than one path from being scaled
            ' twice, and the filter runs after it so each primitive is checked only once.
            Dim imagePrimitives = FindControls(Of RadControl)(parent).
                SelectMany(AddressOf EnumerateDescendants).
                OfType(Of ImagePrimitive).
                Distinct().
                Where(AddressOf IsImageScalingAllowed)

            For Each imagePrimitive In imagePrimitives
                imagePrimitive.Image = imagePrimitive.Image.Scale(parent, imagePrimitive.MaxSize)
                imagePrimitive.ImageScaling = Enumerations.ImageScaling.SizeToFit
                imagePrimitive.ImageLayout = ImageLayout.Stretch
                ' Setting MinSize equal to MaxSize fixes the element at the target size, and
                ' Stretch with SizeToFit makes the scaled image fill it.
                imagePrimitive.MinSize = imagePrimitive.MaxSize
            Next
        End Sub

        Private Shared Function EnumerateDescendants(control As RadControl) As IEnumerable(Of RadElement)
            ' Ribbon bars are enumerated through their items rather than the RootElement tree used
            ' for every other RadControl.
            If TypeOf control Is RadRibbonBar Then
                Return CType(control, RadRibbonBar).EnumerateItems()
            Else
                Return control.RootElement.EnumDescendants(TreeTraversalMode.DepthFirst)
            End If
        End Function

        Private Shared Function IsImageScalingAllowed(primitive As ImagePrimitive) As Boolean
            ' MaxSize is the scaling target, so a primitive with an empty MaxSize or no image has
            ' nothing to scale to.
            If primitive.Image Is Nothing OrElse primitive.MaxSize.IsEmpty Then Return False

            ' The predicate accepts every ancestor, and the first one matching the whitelist ends
            ' the search with True.
            For Each ancestor In primitive.GetAncestors(Function() True)
                Dim elementType As Type = ancestor.[GetType]()
                For Each whitelistElementType In AncestorWhitelist

                    If whitelistElementType.IsAssignableFrom(elementType) Then Return True
                Next
            Next
            Return False
        End Function

        ''' --------------------------------------------------------------------------------
        ''' <summary>
        ''' Returns an enumerable of all controls of type <typeparamref name="T"/>,
        ''' recursively searching in the children of the <paramref name="parent"/>.
        ''' </summary>
        ''' <param name="parent">Control to search recursively.</param><typeparam name="T">Type of the control to
        ''' search for.</typeparam>
        ''' --------------------------------------------------------------------------------
        Private Shared Iterator Function FindControls(Of T As Control)(parent As Control) _
            As IEnumerable(Of T)
            ' The search is depth-first and yields a parent before its children; the parent passed
            ' in is never yielded itself.
            For Each control As Control In parent.Controls
                ' Continue For also skips the recursion, so nothing inside an NorrovioControl is ever
                ' found.
                If TypeOf control Is NorrovioControl Then
                    Continue For
                End If

                If TypeOf control Is T Then
                    Yield CType(control, T)
                End If

                ' A control is searched recursively even after it matched, so matches nested
                ' inside other matches are found as well.
                For Each resultControl In FindControls(Of T)(control)
                    Yield resultControl
                Next
            Next
        End Function
    End Class
End Namespace
