#Region " Imports "

Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Environment
Imports System.Threading
Imports Microsoft.Win32
Imports MapPoint
Imports TorleBexEnums
Imports C1.Win.C1Sizer
Imports CommDriver.General
Imports CommDriver.Units
Imports CommDriver.Devices
Imports CommDriver.Com
Imports System.IO.Ports
Imports System.Data.Sql
Imports Torlebex.EnvironIQ

#End Region

Partial Public Class Map
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

End Class
