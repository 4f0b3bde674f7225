Namespace Wizard
    ''' <summary>
    ''' Typed list of wizard steps over CollectionBase's inner list, indexed from zero; Wizard
    ''' converts its 1-based step numbers. Disposing it disposes every step in list order but leaves
    ''' them in the list.
    ''' </summary>
    Public Class WizardStepCollection
        Inherits CollectionBase
        Implements IDisposable

        Public Sub Add(ByVal pStep As WizardStep)
            InnerList.Add(pStep)
        End Sub

        Public Sub Insert(ByVal index As Integer, ByVal pStep As WizardStep)
            InnerList.Insert(index, pStep)
        End Sub

        Public Sub Remove(ByVal pStep As WizardStep)
            InnerList.Remove(pStep)
        End Sub

        Friend Sub New()

        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each oStep As WizardStep In Me.InnerList
                ' If a step's window is still visible, its disposal closes it and exits the
                ' application.
                oStep.Dispose()
            Next
            GC.SuppressFinalize(Me)
        End Sub

        Default Public Property Item(ByVal index As Integer) As WizardStep
            Get
                ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException from the
                ' inner list.
                Return CType(Me.InnerList.Item(index), WizardStep)
            End Get
            Set(ByVal value As WizardStep)
                Me.InnerList.Item(index) = value
            End Set
        End Property

    End Class
End Namespace
