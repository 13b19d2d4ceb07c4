' Defines a two-valued state, Expanded or Collapsed.
Imports System.Windows.Forms

Public Enum EntryState
    ''' <summary>
    ''' Expanded is 0, so an unset EntryState defaults to Expanded.
    ''' </summary>
    Expanded
    Collapsed
End Enum
