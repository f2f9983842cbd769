' Stand-in for the member-card reader library (VipCardLib). The reader is a device on a COM port
' (label, magnetic-stripe, RFID, alliance RFM1, door-lock or URF-R300 cards) that can't be had
' here, so ReadCardNo answers as a reader with no card on it: an empty card number. frmReadCard
' then asks for the card again; a number typed by hand (when the settings allow it) still works.

Namespace Global.VipCardLib

    Public Class VipCard

        ''' <summary>
        ''' Reads the card on the reader of the given card type (0-5, VIP_Config.Card_Type) at the
        ''' given COM port and returns its number, or "" when no card is read.
        ''' </summary>
        Public Shared Function ReadCardNo(ByVal p_intCardTypeID As Integer, ByVal p_lngComPortNo As Long) As String
            Return ""
        End Function

    End Class

End Namespace
