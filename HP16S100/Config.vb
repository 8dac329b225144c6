''' <summary>
''' Holds one register of a BigConfig. Address is its register number, InitValue its default,
''' IndataValue the value to be written and ModValue the value last read from the device.
''' WriteConfig sends a register only when IndataValue and ModValue differ.
''' </summary>
Public Class Config
    Private _Name As String
    Private _Address As UInt16
    Private _InitValue As UInt16
    Private _ModValue As UInt16
    Private _IndataValue As UInt16

    Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Property Address() As UInt16
        Get
            Return _Address
        End Get
        Set(ByVal value As UInt16)
            _Address = value
        End Set
    End Property
    Property InitValue() As UInt16
        Get
            Return _InitValue
        End Get
        Set(ByVal value As UInt16)
            _InitValue = value
        End Set
    End Property
    Property ModValue() As UInt16
        Get
            Return _ModValue
        End Get
        Set(ByVal value As UInt16)
            _ModValue = value
        End Set
    End Property
    Property IndataValue() As UInt16
        Get
            Return _IndataValue
        End Get
        Set(ByVal value As UInt16)
            _IndataValue = value
        End Set
    End Property
End Class
