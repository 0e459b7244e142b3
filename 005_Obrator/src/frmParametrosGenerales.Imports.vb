Imports System.Data.SqlClient
Imports System.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports System.Data.Odbc

Partial Public Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

End Class
