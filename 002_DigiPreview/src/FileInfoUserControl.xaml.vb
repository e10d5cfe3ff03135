Imports System.Net.Mail
Imports GarmeVia.GarmeViaCommons
Imports System.Windows

Partial Public Class FileInfoUserControl
End Class
