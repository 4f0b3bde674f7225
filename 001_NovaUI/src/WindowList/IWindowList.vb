Namespace WindowList

   ''' <summary>
   ''' Implemented by a window that shows up in the application's window list.
   ''' </summary>
   Public Interface IWindowList
      ReadOnly Property WindowList As WindowList
   End Interface

End Namespace
