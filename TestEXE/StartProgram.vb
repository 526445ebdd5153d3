''' <summary>
''' Shows StartForm modally with the command-line arguments, then ends the program.
''' </summary>
Module StartProgram
    Public Sub Main()
        Dim oForm As New StartForm

        ' Command() returns the arguments without the executable's own path.
        oForm.txtParameters.Text = Command()
        oForm.ShowDialog()

        End

    End Sub
End Module
