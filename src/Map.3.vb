Imports CommDriver.General
Imports CommDriver.Units
Imports CommDriver.Devices
Imports CommDriver.Com
Imports System.IO.Ports
Imports MapPoint
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Torlebex.EnvironIQ

Partial Public Class Map
    Inherits System.Windows.Forms.Form
End Class
