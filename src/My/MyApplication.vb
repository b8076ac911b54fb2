Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            ' The application framework calls this at startup and shows this form as its main
            ' form.
            Me.MainForm = Global.com.hp.cpc.asl.feedbackpro04
        End Sub

    End Class

End Namespace
