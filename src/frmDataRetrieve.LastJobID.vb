Option Strict Off
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient

Partial Public Class frmDataRetrieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LastJobID reads and writes iLastJobID directly with no range check, so any Integer is
    ''' accepted and returned as is, including zero or a negative value.
    ''' </summary>
    Public Property LastJobID() As Integer
        Get
            Return iLastJobID
        End Get
        Set(ByVal value As Integer)
            iLastJobID = value
        End Set
    End Property
End Class
