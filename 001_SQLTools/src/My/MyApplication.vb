Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' Starts on frmScheduler, with License.dat as licence file and Scheduler.dat as
            ' schedule.
            Me.MainForm = New frmScheduler("License.dat", "Scheduler.dat")
        End Sub
    End Class
End Namespace
