''' <summary>
''' Empty form class, shown from the console's command help menu item.
''' </summary>
Public Class frmConsoleHelp

End Class
