Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
#Region " Vom Windows Form Designer generierter Code "

#End Region

End Class
