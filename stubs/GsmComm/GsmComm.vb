' Stand-in for the outside library GsmComm (first a compile skeleton).
Namespace Global.GsmComm.PduConverter
    Public Class SmsPdu
        Public Property DataCodingScheme As Byte
        Public Property UserDataText As String
    End Class
    Public Class OutgoingSmsPdu
        Inherits SmsPdu
    End Class
    Public Class SmsSubmitPdu
        Inherits OutgoingSmsPdu
        Public Property DestinationAddress As String
        Public Sub New(ByVal text As String, ByVal number As String)
        End Sub
    End Class
    Public Class SmsDeliverPdu
        Inherits SmsPdu
        Public Property OriginatingAddress As String
        Public Property SCTimestamp As Date
    End Class
    Public Class SmsStatusReportPdu
        Inherits SmsPdu
        Public Property RecipientAddress As String
        Public Property Status As Byte
        Public Property DischargeTime As Date
        Public Property MessageReference As Byte
    End Class
End Namespace
Namespace Global.GsmComm.PduConverter.SmartMessaging
    Public Class SmartMessageFactory
        Public Shared Function CreateConcatTextMessage(ByVal text As String, ByVal number As String) As GsmComm.PduConverter.OutgoingSmsPdu()
            Throw New NotImplementedException()
        End Function
        Public Shared Function CreateConcatTextMessage(ByVal text As String, ByVal unicode As Boolean, ByVal number As String) As GsmComm.PduConverter.OutgoingSmsPdu()
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
Namespace Global.GsmComm.Interfaces
End Namespace
Namespace Global.GsmComm.GsmCommunication
    Public Enum MessageIndicationMode
        DoNotForward
    End Enum
    Public Class IdentificationInfo
        Public Property Manufacturer As String
        Public Property Model As String
        Public Property Revision As String
        Public Property SerialNumber As String
    End Class
    Public Class SignalQualityInfo
        Public Property SignalStrength As Integer
    End Class
    Public Class BatteryChargeInfo
        Public Property BatteryChargeLevel As Integer
    End Class
    Public Class OperatorInfo
        Public Property TheOperator As String
    End Class
    Public Class AddressData
        Public Property Address As String
    End Class
    Public Class MessageReceivedEventArgs
        Inherits EventArgs
    End Class
    Public Class MessageEventArgs
        Inherits EventArgs
    End Class
    Public Class ProgressEventArgs
        Inherits EventArgs
    End Class
    Public Class GsmCommMain
        Public Event MessageReceived As EventHandler(Of MessageReceivedEventArgs)
        Public Event MessageSendComplete As EventHandler(Of MessageEventArgs)
        Public Event ReceiveComplete As EventHandler(Of ProgressEventArgs)
        Public Event ReceiveProgress As EventHandler(Of ProgressEventArgs)
        Public Sub New(ByVal port As String, ByVal baudRate As Integer, ByVal timeout As Integer)
        End Sub
        Public Sub Open()
        End Sub
        Public Sub Close()
        End Sub
        Public Function IsOpen() As Boolean
            Return False
        End Function
        Public Function IsConnected() As Boolean
            Return False
        End Function
        Public Function IdentifyDevice() As IdentificationInfo
            Throw New NotImplementedException()
        End Function
        Public Function GetSignalQuality() As SignalQualityInfo
            Throw New NotImplementedException()
        End Function
        Public Function GetBatteryCharge() As BatteryChargeInfo
            Throw New NotImplementedException()
        End Function
        Public Function GetCurrentOperator() As OperatorInfo
            Throw New NotImplementedException()
        End Function
        Public Function GetSmscAddress() As AddressData
            Throw New NotImplementedException()
        End Function
        Public Sub SendMessage(ByVal pdu As GsmComm.PduConverter.OutgoingSmsPdu)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
