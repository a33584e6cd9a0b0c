' Declares part of the main form, holding its main menu field.
Imports System.Drawing.Printing
Imports System.Text.StringBuilder

Partial Public Class frmMainClass
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets methods handle this menu's events through Handles clauses.
    ''' </summary>
    Public WithEvents MainMenu1 As System.Windows.Forms.MainMenu
#End Region

End Class
