''' <summary>
''' Holds one customer reference shared across code in this assembly.
''' </summary>
Public Module Globals

    Friend cCustomer As clsCustomer

End Module
