''' <summary>
''' Runs the program with the default FormRst0Principal as its main window.
''' </summary>
Module Program
    Sub Main()
        Application.Run(FormRst0Principal)
    End Sub
End Module
