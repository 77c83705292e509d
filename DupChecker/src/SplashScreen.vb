Public NotInheritable Class SplashScreen

    Dim dcmain As DupChecker

    ''' <summary>
    ''' When the assembly has no title, the assembly name is shown instead.
    ''' </summary>
    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Set up the dialog text at runtime according to the application's assembly information.

        '
        ' Check if the assembly title is a default value --- if so, the Assembly Title is the name of the executable file
        '

        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' GetFileNameWithoutExtension drops everything after the last dot, so an assembly
            ' named Dup.Checker would show as Dup.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Overwrites the designer text and its format placeholders with all four version parts,
        ' for example 1.0.0.0.
        Version.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
        Copyright.Text = My.Application.Info.Copyright
    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
    End Sub

End Class
