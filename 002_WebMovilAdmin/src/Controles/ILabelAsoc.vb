' Contract for an associated label whose text color callers can change.
Imports System.Drawing

Namespace Controles
Public Interface ILabelAsoc
    Property ForeColor As Color
End Interface
End Namespace
