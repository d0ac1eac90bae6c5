Namespace EvraNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer


#Region "Variables"

    ''' <summary>
    ''' Code running on this thread must not touch the form's controls directly. Control.Invoke must
    ''' marshal any such update back to the UI thread, or the control access fails.
    ''' </summary>
    Dim _backgroundThread As Threading.Thread

    ''' <summary>
    ''' Created together with the form, so curProject is not Nothing before any file is opened.
    ''' Being Public, it can be read or replaced by code outside this class.
    ''' </summary>
    Public curProject As New B2B6DataProject
    ''' <summary>
    ''' Both Public flags start False and can be set from outside the form. Nothing in this part of
    ''' the class reads them.
    ''' </summary>
    Public RecoveryRequestByUser As Boolean = False
    Public SetMonsternemersRequestByUser As Boolean = False

    'Variabelen t.b.v. versleutelen en ontsleutelen van bestand
    ' Same key as B2B6Data.FileLoad, which reads the recovery copy back.
    Private _cryptoHelper As New Cryptohelper(My.Resources.Sleutel1)

#End Region

    ''' <summary>
    ''' InitializeComponent must run first because it creates every control field above. Any access
    ''' to those fields before this call finds them Nothing and throws a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly. During finalization the
        ' managed objects may already have been finalized, so they are left untouched.
        If disposing Then
            ' Nothing shown assigns _components, so it can still be Nothing here. The check avoids
            ' a NullReferenceException in that case.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base Form.Dispose runs whether disposing is True or False. It releases the window
        ' handle and the child controls, so this call must stay outside the If block.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
