' Adds a single panel field to a Windows Forms form class declared as partial.
Imports EASendMailCF20
Imports System.Math
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports Microsoft.WindowsCE.Forms

Namespace EvraNo
Partial Public Class SmartFieldForm5
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' WithEvents lets methods of this class attach to the panel's events through Handles clauses.
    ''' </summary>
    Friend WithEvents _contentPanel As System.Windows.Forms.Panel
#End Region
End Class
End Namespace
