Imports DordaNix.DataModule
Imports DordaNix.AppFunctions
Imports AxMSFlexGridLib
Imports System.Data.SqlClient
Imports System.IO.File
Imports System.Threading
Imports System.Security
Imports Microsoft.Win32
Imports System.Drawing.Color
Partial Public Class frmApp
    Inherits System.Windows.Forms.Form
    '^^^^^^^^^^^^^^^^^^^^^^^^^^^^frmApp^Declration^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^

End Class
