Imports System.ComponentModel

Namespace FieldSearch

   ''' <summary>
   ''' Base of the field search extenders: a derived class names the control types it extends.
   ''' </summary>
   Public MustInherit Class FieldSearchExtenderBase
      Inherits Component
      Implements IExtenderProvider

      Protected Sub New()
      End Sub

      Protected Sub New(container As IContainer)
         container.Add(Me)
      End Sub

      ''' <summary>The control types (and their subtypes) this extender works with.</summary>
      Protected MustOverride Function GetAllowedControlTypes() As IEnumerable(Of Type)

      Public Function CanExtend(extendee As Object) As Boolean Implements IExtenderProvider.CanExtend
         Return extendee IsNot Nothing AndAlso GetAllowedControlTypes().Any(Function(t) t.IsInstanceOfType(extendee))
      End Function

   End Class

End Namespace
