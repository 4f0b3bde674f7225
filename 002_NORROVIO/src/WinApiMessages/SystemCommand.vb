Namespace WinApiMessages
''' <summary>
''' The values must equal the Win32 identifiers because they are compared against raw window message
''' numbers.
''' </summary>
Public Enum WindowsMessage
  ''' <summary>
  ''' A window receives this message when the user chooses a command from the Window menu, formerly known as the system or control menu, or when the user chooses the maximize button, minimize button, restore button, or close button.
  ''' </summary>
  SystemCommand = &H112
End Enum

''' <summary>
''' For the SystemCommand message, the wParam parameter specifies the type of system command requested.
''' </summary>
Public Enum SystemCommand
  ''' <summary>
  ''' Resizes the window.
  ''' </summary>
  Size = &HF000
  ''' <summary>
  ''' Minimizes the window.
  ''' </summary>
  Minimize = &HF020
  ''' <summary>
  ''' Maximizes the window.
  ''' </summary>
  Maximize = &HF030

  ''' <summary>
  ''' Restores a minimized or maximized window. For every member, the system uses the low four bits
  ''' of wParam, so mask wParam with &amp;HFFF0 before comparing.
  ''' </summary>
  Restore = &HF120
End Enum
End Namespace
