''' <summary>
''' The views the program can show, from login to licence generator.
''' </summary>
Public Enum ViewEnum
    Login
    DatabaseSource
    Documents
    Users
    Information
    Licencegenerator
End Enum
