''' <summary>
''' Checks an eight-byte configuration reply against the request and builds a hex comparison table
''' when they differ.
''' </summary>
Module modConfigProcess
    ''' <summary>
    ''' Returns True when each byte 1 to 7 of Tx, other than 0x00 or 0xFF, equals the same byte of
    ''' Rx. Byte 0 is never compared, but it is printed. OutString is empty on success. Both arrays
    ''' need indices 0 to 7.
    ''' </summary>
    Public Function ShowConfigError(ByVal Tx() As Byte, ByVal Rx() As Byte, _
                                    ByRef OutString As String) As Boolean
        Dim ConfigResults As String = ""
        Dim ConfigSendOK As Boolean = True
        Dim i As Integer

        For i = 1 To 7
            ' A Tx byte of 0x00 or 0xFF counts as "don't care". For example, Tx byte 3 set to 0xFF
            ' matches any Rx byte 3.
            If (Tx(i) <> &H0) And (Tx(i) <> &HFF) Then
                If (Tx(i) = Rx(i)) Then
                    ' This byte contains a valid comparison - continue the search
                Else
                    ' The returned msg does not match the configuration request
                    ConfigSendOK = False
                    Exit For
                End If
            Else
                ' Setting True here cannot hide a mismatch, because the loop exits at the first
                ' one.
                ConfigSendOK = True
            End If
        Next
        ' On a mismatch, all eight bytes are listed, not only the ones that differ.
        If Not ConfigSendOK Then        ' Write the error message
            ConfigResults = ""
            ConfigResults &= vbTab & "Sent" & vbTab & "Received" & vbCrLf

            ConfigResults &= "Byte 0" & vbTab & _
                             "0x" & Tx(0).ToString("X2") & vbTab & _
                             "0x" & Rx(0).ToString("X2") & vbCrLf
            ConfigResults &= "Byte 1" & vbTab & _
                             "0x" & Tx(1).ToString("X2") & vbTab & _
                             "0x" & Rx(1).ToString("X2") & vbCrLf
            ConfigResults &= "Byte 2" & vbTab & _
                             "0x" & Tx(2).ToString("X2") & vbTab & _
                             "0x" & Rx(2).ToString("X2") & vbCrLf
            ConfigResults &= "Byte 3" & vbTab & _
                             "0x" & Tx(3).ToString("X2") & vbTab & _
                             "0x" & Rx(3).ToString("X2") & vbCrLf
            ConfigResults &= "Byte 4" & vbTab & _
                             "0x" & Tx(4).ToString("X2") & vbTab & _
                             "0x" & Rx(4).ToString("X2") & vbCrLf
            ConfigResults &= "Byte 5" & vbTab & _
                             "0x" & Tx(5).ToString("X2") & vbTab & _
                             "0x" & Rx(5).ToString("X2") & vbCrLf
            ConfigResults &= "Byte 6" & vbTab & _
                             "0x" & Tx(6).ToString("X2") & vbTab & _
                             "0x" & Rx(6).ToString("X2") & vbCrLf
            ConfigResults &= "Byte 7" & vbTab & _
                             "0x" & Tx(7).ToString("X2") & vbTab & _
                             "0x" & Rx(7).ToString("X2") & vbCrLf
        End If
        OutString = ConfigResults
        ShowConfigError = ConfigSendOK
    End Function
End Module
