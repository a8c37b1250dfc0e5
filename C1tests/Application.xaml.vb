Imports System.Windows

Public Partial Class Application
    Inherits System.Windows.Application

End Class
