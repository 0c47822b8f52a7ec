Partial Module mMain

    Public Sub ShowSettings()
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub ShowRegister()
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub ShowAbout()
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub OpenHelpPDFFile()
        Throw New NotImplementedException() 'TODO helper
    End Sub

End Module
