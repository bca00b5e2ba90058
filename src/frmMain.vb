Imports SimpleIOM
Imports System.Timers
Imports System.Threading
Imports System.ComponentModel
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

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
End Class
