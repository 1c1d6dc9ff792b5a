Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Net.Sockets


Partial Public Class formEvents
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region


End Class
'>>>>>>>>>>>>>>>END OF FORM<<<<<<<<<<<<<<<<<<
