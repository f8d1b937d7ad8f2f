' Declares a startup routine whose empty body makes calling it a no-op.
Option Strict On
Option Explicit On

Module modParameters
    Sub ReadParameterValuesFromFilesAtStartup()
    End Sub

End Module
