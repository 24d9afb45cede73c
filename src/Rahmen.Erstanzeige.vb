' Runs two setup routines when the Rahmen form first appears, then opens the Protokoll form.
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.CallType
Partial Public Class Rahmen
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shown fires once, after the form first becomes visible.
    ''' </summary>
    Private Sub Rahmen_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        RegsToWin()
        PassMenuPanels()
        ' Opened last, so Protokoll appears only after both routines above finish.
        My.Forms.Protokoll.Show()
    End Sub

End Class
