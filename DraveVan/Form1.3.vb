Imports System
Imports FSUIPC ' Access to FSUIPC
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.VisualBasic.Devices
Imports System.Windows.Forms


Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'FORM VARIABLES

#End Region

End Class
