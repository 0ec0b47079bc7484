Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Xml 'XmlTextReader
Imports ADODB
Imports ADOX


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
