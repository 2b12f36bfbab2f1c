''' <summary>
''' Empty form class that modMain shows as a busy indicator while opening a company.
''' </summary>
Public Class frmWaiting

End Class
