' Declares the XtraUserControl1 class, which has no members of its own.
Imports System.ComponentModel.Design
Imports DevExpress.Persistent.Base

Public Class XtraUserControl1

End Class
