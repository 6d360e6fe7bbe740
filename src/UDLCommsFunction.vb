' Pairs a comms command opcode with a product data type and a ceiling for reported
' percent-complete. TransmissionType is worked out from CommsCommand on every read, so assigning
' the public field later changes the classification too. CommandDataType turns DataType into a
' one-element byte array.
Imports System.Data.SqlTypes

Public Class UDLCommsFunction

       ' An enumeration of the Transmission type of CommsCommand
       Enum TransmissionTypes
           Unknown = 0
           ReceiveData
           SendData
       End Enum

       ' Comms Command (Opcode) of Function
       Public CommsCommand As clsPacket.PacketCommands

       ' Data Type (if applicable - e.g. single Strucured data) of CommsCommand
       Public DataType As LorroTix.ProductDataTypes

       Public Sub New(ByVal CommsCommand As clsPacket.PacketCommands, ByVal DataType As LorroTix.ProductDataTypes)
           Me.CommsCommand = CommsCommand
           Me.DataType = DataType
           ' Without an explicit ceiling, the maximum percent complete defaults to 95.
           intMaximumPercentComplete = 95
       End Sub

       Public Sub New(ByVal CommsCommand As clsPacket.PacketCommands, ByVal DataType As LorroTix.ProductDataTypes, ByVal MaximumPercentComplete As Integer)
           Me.CommsCommand = CommsCommand
           Me.DataType = DataType
           ' The ceiling is stored as given, with no range check, so values above 100 or below 0
           ' are kept.
           intMaximumPercentComplete = MaximumPercentComplete
       End Sub

       ' The Transmission Type (send/receive or unknown) for the command
       Public ReadOnly Property TransmissionType() As UDLCommsFunction.TransmissionTypes
           Get

               ' Any opcode not listed in either case comes back as Unknown, so a new send or
               ' request command must be added here to be classified.
               Select Case CommsCommand
                   Case clsPacket.PacketCommands.EepromData, clsPacket.PacketCommands.EventsData, clsPacket.PacketCommands.SendSingleStructuredData, clsPacket.PacketCommands.KeypadString, clsPacket.PacketCommands.SendPolledStructuredData, clsPacket.PacketCommands.SmartHouseControl
                       Return UDLCommsFunction.TransmissionTypes.SendData
                   Case clsPacket.PacketCommands.RequestEepromData, clsPacket.PacketCommands.RequestEventsData, clsPacket.PacketCommands.RequestSingleStructuredData, clsPacket.PacketCommands.RequestPolledStructuredData
                       Return UDLCommsFunction.TransmissionTypes.ReceiveData
                   Case Else
                       Return UDLCommsFunction.TransmissionTypes.Unknown
               End Select
           End Get
       End Property

       Private intMaximumPercentComplete As Integer
       Public Property MaximumPercentComplete() As Integer
           Get
               Return intMaximumPercentComplete
           End Get
           Set(ByVal value As Integer)
               intMaximumPercentComplete = value
           End Set
       End Property

       Public ReadOnly Property CommandDataType() As Byte()
           Get
               ' A new array is built on every read, so a caller that changes it does not affect
               ' other callers.
               Dim bytReturn(0) As Byte
               ' CByte raises an OverflowException if DataType's numeric value lies outside 0 to
               ' 255.
               bytReturn(0) = CByte(DataType)
               Return bytReturn
           End Get
       End Property

End Class
