' Form class whose Dispose releases the designer-created components and then the base form. Its
' fields hold the state of two video sources (positions, durations, scale, volume, mute) and of
' playback, recording and streaming. It also keeps resource and registry name constants, two
' window selectors and drag-to-move state, and declares Win32 functions for rounded window
' regions, DWM glass frames and window titles.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDuoMain
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing a component throws.
        Try
            ' When disposing is False (finalizer path), managed components are left alone;
            ' components stays Nothing if the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer


    Friend WithEvents rbtnVideoSource As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnFileSource As System.Windows.Forms.RadioButton
    Friend WithEvents btnPlayTransmit As System.Windows.Forms.Button

    Private position1 As Double
    Private position1a As Double
    Private position2 As Double
    Private position2a As Double
    Private v1duration As Double
    Private v2duration As Double
    Private trimstart As Double
    Private trimstop As Double
    Private scale1 As Integer
    Private scale2 As Integer
    Private audiovol1 As Integer
    Private audiovol2 As Integer
    Private Virhevastaus As Integer
    Private synced As Boolean
    Private manual As Boolean
    Private playing As Boolean
    Private paused As Boolean
    Private stopped As Boolean
    Private recstart As Boolean
    Private recaudio As Boolean
    Private streaming As Boolean
    Private recpaused As Boolean
    Private mute1 As Boolean
    Private mute2 As Boolean
    Private transmit As Boolean
    Private v1offset As Long
    Private v2offset As Long
    Private streamurl As String
    Private v1dur_form As String
    Private v2dur_form As String
    Private filePreset As Boolean
    Private fileNamePreset As String
    Private Const defaultResx As String = "SignLab.resx"
    ''' <summary>
    ''' The asterisk matches any text between "SignLab." and ".resx".
    ''' </summary>
    Private Const defaultResxFilter As String = "SignLab.*.resx"
    Private Const default_urlReference As String = "Pridelio Sign Lab.pdf"
    ''' <summary>
    ''' Full hive name prefix, the form that Registry.GetValue and SetValue accept; rvalGuiResx
    ''' names a value under this key.
    ''' </summary>
    Private Const userPrefsKey As String = "HKEY_CURRENT_USER\Software\Pridelio\Sign Lab"
    Private Const rvalGuiResx As String = "GuiResx"
    Private myWindowSelector1 As FormWindowSelect
    Private myWindowSelector2 As FormWindowSelect
    Private moveStartPoint As System.Drawing.Point
    Private formIsBeingMoved As Boolean

    ''' <summary>
    ''' The returned region handle must be released with DeleteObject unless ownership passes to the
    ''' system, as with SetWindowRgn.
    ''' </summary>
    Private Declare Function CreateRoundRectRgn Lib "gdi32.dll" (ByVal nLeftRect As Integer, ByVal nTopRect As Integer, ByVal nRightRect As Integer, ByVal nBottomRect As Integer, ByVal nWidthEllipse As Integer, ByVal nHeightEllipse As Integer) As IntPtr
    Private Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Integer
    ''' <summary>
    ''' Returns an HRESULT and writes nonzero to env when composition is on, which
    ''' DwmExtendFrameIntoClientArea requires.
    ''' </summary>
    Private Declare Function DwmIsCompositionEnabled Lib "dwmapi.dll" (ByRef env As Integer) As Integer
    Private Declare Function DwmExtendFrameIntoClientArea Lib "dwmapi.dll" (ByVal hwnd As IntPtr, ByRef pMarInset As MARGINS) As Integer
    ''' <summary>
    ''' A Declare without a charset modifier marshals as Ansi, matching the A alias, so the title is
    ''' converted to the system code page.
    ''' </summary>
    Private Declare Function SetWindowText Lib "user32.dll" Alias "SetWindowTextA" (ByVal hwnd As IntPtr, ByVal lpString As String) As Integer

End Class
