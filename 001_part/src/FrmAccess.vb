''' <summary>
''' Modeless progress window. The caller sets Text, shows it, moves P_Bar (0-100), refreshes and
''' closes it; the form itself does nothing.
''' </summary>
Public Class FrmAccess

End Class
