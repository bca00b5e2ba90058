Imports SimpleIOM
Imports System.Timers
Imports System.Threading
Imports System.ComponentModel
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' This is the container for the form's non-visual components. Disposing it disposes every
    ''' component that was added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Both bounds are Private Const, so they are fixed at build time and visible only inside
    ''' frmMain. The span 10000 / 70 is about 143, a little over two decades (log10 is about 2.15).
    ''' </summary>
    Private Const intMinFrequency As Integer = 70
    Private Const intMaxFrequency As Integer = 10000
    ''' <summary>
    ''' This holds Color.Empty until assigned. A control given BackColor = Color.Empty follows its
    ''' parent's back colour rather than keeping a colour of its own.
    ''' </summary>
    Private myOriginalBackcolor As Color 'Hintergrundfarbe bei Controls (z.B. txtRedAll), die bei leer werden rot sein soll
    ''' <summary>
    ''' This starts at 0, the default for an Integer field, before any reference measurement has
    ''' been read.
    ''' </summary>
    Private intLastReferenceFrequencyIndex As Integer 'Speichert den letzten Stand des Abnehmer-Shakers, der bei der letzten Referenzmessung abeglesen wurde

    'Variablen für die kundenspezifischen Grenzen eines Sensors

    'Sweep-Variablen

    Friend AcquisitionMode As MeasuringMode 'Welche Daten werden abgeholt? Nur der Meßwert, Sweep, Autosetting, Shakerlow und Shakerhigh
    ''' <summary>
    ''' Both limits start at 0.0, the default for a Double field, until they are assigned.
    ''' </summary>
    Private dblUpperLimit As Double
    Private dblLowerLimit As Double

    ''' <summary>
    ''' Mono's ShowDialog disables the other open forms through Enabled, which raises EnabledChanged in
    ''' all their controls and tool-strip items, where Windows only blocks their input. This form hands
    ''' the change on to none of them and, as Windows does, drops the mouse and key input to its
    ''' controls while it is disabled.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        If Enabled Then Application.RemoveMessageFilter(Me) Else Application.AddMessageFilter(Me)
    End Sub

    Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        ' WM_KEYDOWN to WM_UNICHAR and WM_MOUSEMOVE to WM_MOUSEHWHEEL.
        Dim c As Control = Control.FromChildHandle(m.HWnd)
        Return (m.Msg >= &H100 AndAlso m.Msg <= &H109 OrElse m.Msg >= &H200 AndAlso m.Msg <= &H20E) AndAlso c IsNot Nothing AndAlso c.TopLevelControl Is Me
    End Function
End Class
