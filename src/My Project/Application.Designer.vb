Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The shown main form is Form1's default instance, so DefInstance hands its window to the
        ''' shell call that empties the recycle bin.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CleanMe.Form1.DefInstance
        End Sub

    End Class

End Namespace
