' Code-behind for the WPF Application class; it adds no members.
Imports System.Windows

Public Class Application

End Class
