Option Explicit On

Module modDeclarations
    Private Const mstr_MODULE_NAME As String = "modDeclarations"

    ' Public global variable for application
    Public gobjGlobalData As clsGlobalData

    ' Public global variable for business logic object
    Public gobjVELRERIX As VELRERIX.clsQTACBL

    ' Public global variable for showing exceptions to the user
    Public gobjMessage As NORMEVEX.Message.clsMessage

End Module
