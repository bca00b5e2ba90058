Imports System.Windows.Forms
Imports System.IO.Path
Imports VC1xxCDB.My.Resources.Resources
Namespace My
Partial Class MyApplication

    ''' <summary>
    ''' Called before the MainForm is loaded and initial input is fetched.
    ''' Also, this event fires on startup. Therefore, is an ideal place to
    ''' run single-pass initialization code or load stuff. Also, it gives
    ''' you a chance to cancel your application startup.
    ''' </summary>
    Protected Overrides Function OnStartup(ByVal eventArgs As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) As Boolean
        Try
            ' Upgrade Application Settings
            If My.Settings.Upgraded = False Then
                ' Upgraded is set afterwards, so later starts skip copying settings from the
                ' previous version.
                My.Settings.Upgrade()
                My.Settings.Upgraded = True
            End If
        Catch ex As Exception
            ' An upgrade failure is only reported, and startup continues.
            MessageBox.Show("Upgrade Error")
        End Try

        Try
            ' Program Language
            If My.Settings.ProgramLanguageAutomatic = False Then
                Select Case My.Settings.ProgramLanguage
                    Case AppLanguage.English
                        ' The culture must change here, before the main form is created, so its
                        ' resources load in the chosen language.
                        My.Application.ChangeUICulture("en")
                    Case AppLanguage.German
                        My.Application.ChangeUICulture("de")
                End Select
            End If

            Return MyBase.OnStartup(eventArgs)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Startup still proceeds after a language error, keeping the current culture.
            Return MyBase.OnStartup(eventArgs)
        End Try

    End Function

    ''' <summary>
    ''' Raised if the application encounters an unhandled exception.
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns>
    ''' True if the application should not exit; otherwise, false.
    ''' </returns>
    Protected Overrides Function OnUnhandledException(ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) As Boolean
        Return MyBase.OnUnhandledException(e)
    End Function

End Class

''' <summary>
''' Program language stored in My.Settings.ProgramLanguage.
''' </summary>
Public Enum AppLanguage
    English = 0
    German = 1
End Enum
End Namespace
