Module modKeyboard

    ''' <summary>
    ''' The index is the keypad digit and the entry is the key it stands for. It starts as the plain
    ''' numpad.
    ''' </summary>
    Public gALFAkeys() As Keys = New Keys() {Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9}

    ''' <summary>
    ''' Any other value, including an empty string, restores the numpad mapping.
    ''' </summary>
    Public Sub keysSet(ByVal pLETTER As String)
        Select Case pLETTER
            Case "U", "u"
                gALFAkeys = New Keys() {Keys.Decimal, Keys.U, Keys.I, Keys.O, Keys.J, Keys.K, Keys.L, Keys.N, Keys.M, Keys.X} ' {", U,I,O,J,K,L,N,M,X"}
            Case "E", "e"
                ' Keys.None gives digit 0 no letter in this layout.
                gALFAkeys = New Keys() {Keys.None, Keys.E, Keys.R, Keys.T, Keys.D, Keys.F, Keys.G, Keys.X, Keys.C, Keys.V}      ' {nothing,  E, R, T, D, F, G, X, C, V}
            Case "W", "w"
                gALFAkeys = New Keys() {Keys.None, Keys.W, Keys.E, Keys.R, Keys.S, Keys.D, Keys.F, Keys.Z, Keys.X, Keys.C}      ' {nothing,  W, E, R, S, D, F, Z, X, C}
            Case "Z", "z"
                gALFAkeys = New Keys() {Keys.None, Keys.A, Keys.E, Keys.R, Keys.S, Keys.D, Keys.F, Keys.W, Keys.X, Keys.C}      ' {nothing,  A, E, R, S, D, F, W, X, C}
            Case Else                                                               ' {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
                gALFAkeys = New Keys() {Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9}
        End Select
    End Sub

End Module
