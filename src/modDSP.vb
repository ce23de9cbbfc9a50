''' <summary>
''' The equalizer's processing of the transmit and receive audio.
''' </summary>
Module modDSP
    ' The transmit gain; the tune tone is 163 * TxGain, so TxGain stays at or under 200.
    Public TxGain As Double
End Module
