''' <summary>
''' Plain data holders for connection settings (application, optional password and an integer
''' address), an RFID read (key, reader and time), and per-reader instructions carrying eight output
''' flags, an output time, an enable flag and a message.
''' </summary>
Public Class ClassXML
#Region "Connect"
    Public Class Connection
        Public application As String
        Public Password_enable As Boolean
        Public Password As String 'Type before decryption RJ256 
        Public Address As Integer
    End Class
    Public Class RFID
        Public Key As String
        Public Reader As String
        Public Time As String
    End Class
    Public Class ReaderInstruction
        Public Reader As Integer
        Public Outputs(7) As Boolean
        Public OutTime As Integer
        Public Enable As Boolean
        Public Message As String
    End Class
#End Region

End Class
