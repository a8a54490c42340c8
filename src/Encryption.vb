''' <summary>
''' Encrypts and decrypts text with ten character wheels, substituting each character through five
''' wheel pairs and then rotating every wheel by one step, so the same input character maps
''' differently at different positions. Both public functions rebuild the wheels from the same ten
''' strings, so every call starts from one fixed initial state. All working state is module-level
''' fields: the wheel arrays, loop counters, lookup positions and output buffers. Carriage return,
''' line feed and double quote are copied through unchanged, but the wheels still rotate for them.
''' EnigmaDecrypt first advances the wheels to where encryption left them, then steps them back one
''' character at a time.
''' </summary>
Module Encryption
    
    ''' <summary>
    ''' i, j and k are module-level loop counters shared by both public functions: j walks the
    ''' message and k scans a wheel. The rotate routines declare their own local i, so calling them
    ''' inside these loops leaves the counters intact.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim k As Integer
    ''' <summary>
    ''' Each WheelIndex holds the position found by the most recent scan of its wheel and keeps it
    ''' across characters and calls. A character absent from the scanned wheel is therefore mapped
    ''' through the previous position instead of raising an error.
    ''' </summary>
    Dim WheelIndex1 As Integer
    Dim WheelIndex2 As Integer
    Dim WheelIndex3 As Integer
    Dim WheelIndex4 As Integer
    Dim WheelIndex5 As Integer
    ''' <summary>
    ''' Wheel length, taken from Len(strW1) in each public function; all ten arrays are sized and
    ''' rotated with it, so every wheel string must have this same length.
    ''' </summary>
    Private iTotalChar As Long
    ''' <summary>
    ''' Characters handled in the current pass; reset at the start of each function and again before
    ''' the backward pass in EnigmaDecrypt.
    ''' </summary>
    Private lProcessCount As Long

    'Original Wheel Strings
    Private Wheel2String As String
    ''' <summary>
    ''' Only GenerateRandomWheels appends to these, starting from whatever text they already hold.
    ''' </summary>
    Private Wheel3String As String
    Private Wheel4String As String
    Private Wheel5String As String
    Private Wheel6String As String
    Private Wheel7String As String
    Private Wheel8String As String
    Private Wheel9String As String
    Private Wheel10String As String

    ''' <summary>
    ''' Carries one character through the chain of wheel lookups and is replaced at each stage.
    ''' </summary>
    Private strCurrentChar As String
    ''' <summary>
    ''' Index 0 of each wheel array is never loaded; 1 to iTotalChar hold one character each. The
    ''' arrays are rotated in place during a call, so afterwards they hold the final rotated order
    ''' rather than the order of the strW strings.
    ''' </summary>
    Public Wheel1() As Object
    Public Wheel2() As Object
    Public Wheel3() As Object
    Public Wheel4() As Object
    Public Wheel5() As Object
    Public Wheel6() As Object
    Public Wheel7() As Object
    Public Wheel8() As Object
    Public Wheel9() As Object
    Public Wheel10() As Object
    ''' <summary>
    ''' Receives each random candidate position drawn in GenerateRandomWheels.
    ''' </summary>
    Public MyValue As Integer
    ''' <summary>
    ''' Wheel alphabets; both public functions reassign them on entry, so values set from outside do
    ''' not carry into a call.
    ''' </summary>
    Public strW1 As String
    Public strW2 As String
    Public strW3 As String
    Public strW4 As String
    Public strW5 As String
    Public strW6 As String
    Public strW7 As String
    Public strW8 As String
    Public strW9 As String
    Public strW10 As String
    ''' <summary>
    ''' Working buffers. EnigmaEncrypt appends to strOutput and EnigmaDecrypt prepends to
    ''' strDecryptOutput without clearing them first, so both must be empty on entry; the end of
    ''' each public function empties them.
    ''' </summary>
    Public strMessage As String
    Public strOutput As String
    Public strDecryptOutput As String


    
    ''' <summary>
    ''' Reverses EnigmaEncrypt: it rebuilds the wheels, replays one forward rotation per character,
    ''' then walks the text from last to first, undoing one rotation before each character and
    ''' running the lookup chain backwards. The result has the same length as the input.
    ''' </summary>
    Public Function EnigmaDecrypt(ByVal EncryptedText As String) As String

        Dim ii As Integer
        ' Assign The Enigma Machine's Ten Wheel Strings.     
        strW10 = " v=6h*BTaJ09s_3~%#5zI1CyZRx-MYVjcQbmUwor2SOe!K87gAfN4pHqEGPldWuDk@nL^i$FtX"
        ' These strings must match those in EnigmaEncrypt character for character, because
        ' decryption only inverts encryption when both start from the same wheel order.
        strW2 = "E THt$8~FLpgYmB0!O6GJCciQ2j#rV3kRKN-lh%ePa4@^o5A_79yx*WbSdqsfzwUZn1MDvI=Xu"
        strW3 = "9 fazRNjLS5rM3d_gvFDeE=o^420pYOJ7CkhbmtP~8cyZq%WTHK6@$uB!#sA-UXQwlnVIx1*iG"
        strW4 = "cW= yJ^vuXlaLGpNn$r6TZ#3mRe%UzESAh5sq_!1o@4fM0-DKkHOwCY2IP7dxFb8~tBi9Qj*Vg"
        strW5 = "^#!mF iWK9J0aLfPpuBAR@kX_rtd*gq3CMVeOn7h=Tv1j~wbIGZ6s28S-zcHl5U4QN%$DoEYxy"
        strW6 = "~c0POH% 8tFbowBN_GM^Isq4prfY$S3viZW!dlKmLC6ygXA=5Q2-JTUVx*D7Ra1#jE9@zhnuke"
        strW7 = "R8u*AFb f-0~ZOYySJC=%VcTEKMBIoaxvGUz$kXsgH3ji4p2L9#qd7PWt6h_l@w!n^er5mQND1"
        strW8 = "7l6zJHgjo*2u%UWRp1Q 5S=c$x3s0-Ibk~^h!aqLN_dyFe@MtGrOwE8PBC#nfY9XDv4ZVimTKA"
        strW9 = "bMIksA=#!0fPURlxWoY3im Ot*wvpDEX^e25dh9TL8J4FZru$1SKQn_c%aHz67q~CBNGy@gjV-"
        strW1 = "AG0S59eXgD7xc1M#=!$tNYInzUh C_wRqO2PFHTv-34Lp%jZk8lsE^ayB6mrbdW*K@QoJVfu~i"

        lProcessCount = 0
        iTotalChar = Len(strW1)

        ' ReDim to iTotalChar gives indexes 0 to iTotalChar, leaving room for the 1-based
        ' positions used everywhere below.
        ReDim Wheel1(iTotalChar)
        ReDim Wheel2(iTotalChar)
        ReDim Wheel3(iTotalChar)
        ReDim Wheel4(iTotalChar)
        ReDim Wheel5(iTotalChar)
        ReDim Wheel6(iTotalChar)
        ReDim Wheel7(iTotalChar)
        ReDim Wheel8(iTotalChar)
        ReDim Wheel9(iTotalChar)
        ReDim Wheel10(iTotalChar)

        ' Load up the Ten buffers with their appropriate characters.     
        For i = 1 To iTotalChar
            ' Mid is 1-based, so element i holds character i of its wheel string.
            Wheel1(i) = Mid(strW1, i, 1)
            Wheel2(i) = Mid(strW2, i, 1)
            Wheel3(i) = Mid(strW3, i, 1)
            Wheel4(i) = Mid(strW4, i, 1)
            Wheel5(i) = Mid(strW5, i, 1)
            Wheel6(i) = Mid(strW6, i, 1)
            Wheel7(i) = Mid(strW7, i, 1)
            Wheel8(i) = Mid(strW8, i, 1)
            Wheel9(i) = Mid(strW9, i, 1)
            Wheel10(i) = Mid(strW10, i, 1)
        Next

        strOutput = EncryptedText

        ' Both branches leave the wheels in the same state, since iTotalChar rotations bring every
        ' wheel back to its start. With 74-character wheels, a 100-character text takes 100 Mod 74
        ' = 26 rotations, which matches the position after 100.
        If Len(strOutput) <= 94 Then
            For ii = 1 To Len(strOutput) ' Get the message length so you only rotate as much as you need.     
                ' Replays the one rotation EnigmaEncrypt made after each character, pass-through
                ' characters included.
                EncryptRotateWheels()
            Next
        Else
            For ii = 1 To Len(strOutput) Mod iTotalChar ' Get the message length so you only rotate as much as you need.     
                EncryptRotateWheels()
            Next
        End If

        lProcessCount = 0

        ' The backward walk is required because the wheel state can only be stepped back one
        ' character at a time. For a 3-character text, the wheels start here at the state after 3
        ' rotations; undoing one gives the state after 2, which is the state character 3 was
        ' encrypted with.
        For j = Len(strOutput) To 1 Step -1
            ' Must run before the lookup so the wheels match the state in which character j was
            ' encrypted.
            DecryptRotateWheels()
            ' Below look-up starts with Wheel10 and each pass passes    
            ' along a transformed character until the final character    
            ' is derived on the last wheel (Wheel1).

            strCurrentChar = Mid(strOutput, j, 1)

            ' These three characters skip substitution and are copied unchanged, mirroring
            ' EnigmaEncrypt.
            If strCurrentChar <> Chr(13) And strCurrentChar <> Chr(10) And strCurrentChar <> Chr(34) Then
                For k = 1 To iTotalChar
                    ' The scan keeps the last match. When a character appears once on a wheel,
                    ' that is its unique position.
                    If strCurrentChar = Wheel10(k) Then WheelIndex5 = k
                Next
                ' Encryption found a position on Wheel9 and read Wheel10 there. Finding the
                ' character on Wheel10 and reading Wheel9 at the same position undoes that step;
                ' the following pairs undo the earlier steps in reverse order.
                strCurrentChar = Wheel9(WheelIndex5)
                For k = 1 To iTotalChar
                    If strCurrentChar = Wheel8(k) Then WheelIndex4 = k
                Next
                strCurrentChar = Wheel7(WheelIndex4)
                For k = 1 To iTotalChar
                    If strCurrentChar = Wheel6(k) Then WheelIndex3 = k
                Next
                strCurrentChar = Wheel5(WheelIndex3)
                For k = 1 To iTotalChar
                    If strCurrentChar = Wheel4(k) Then WheelIndex2 = k
                Next
                strCurrentChar = Wheel3(WheelIndex2)
                For k = 1 To iTotalChar
                    If strCurrentChar = Wheel2(k) Then WheelIndex1 = k
                Next

                strCurrentChar = Wheel1(WheelIndex1)

                ' Prepending restores the original order because j runs from the end of the text
                ' to the start.
                strDecryptOutput = strCurrentChar & strDecryptOutput
            Else
                If strCurrentChar = Chr(34) Then strDecryptOutput = strCurrentChar & strDecryptOutput
                If strCurrentChar = Chr(13) Then strDecryptOutput = strCurrentChar & strDecryptOutput
                If strCurrentChar = Chr(10) Then strDecryptOutput = strCurrentChar & strDecryptOutput
            End If
            lProcessCount += 1

            ' Lets the Windows Forms message loop run during long texts. Any handler that runs
            ' here must not start another encrypt or decrypt, since it would overwrite the shared
            ' module state mid-call.
            Application.DoEvents()
        Next j

        Dim strReturnText As String

        ' Copied before the buffers are emptied, so the result survives the reset.
        strReturnText = strDecryptOutput
        strMessage = "" 'reset values when complete (memory relief issue)
        strOutput = "" 'reset values when complete (memory relief issue)
        strDecryptOutput = "" 'reset values when complete (memory relief issue)
        EnigmaDecrypt = strReturnText
    End Function
    ''' <summary>
    ''' Exact inverse of EncryptRotateWheels: each wheel moves one step in the opposite direction.
    ''' Wheels shift independently, so their order here does not matter. For example, Wheel10
    ''' [x,y,z] is turned into [z,x,y] by encryption and shifted left back to [x,y,z] here.
    ''' </summary>
    Private Function DecryptRotateWheels()

        Dim i As Integer
        Dim strTempString As String
        ' The first element is saved before the left shift overwrites it, then placed at the end.
        strTempString = Wheel10(1)

        For i = 1 To iTotalChar - 1
            Wheel10(i) = Wheel10(i + 1)
        Next

        Wheel10(iTotalChar) = strTempString
        strTempString = Wheel9(iTotalChar)

        ' A right shift runs from the top down so each element is read before it is overwritten.
        For i = iTotalChar To 2 Step -1
            Wheel9(i) = Wheel9(i - 1)
        Next

        Wheel9(1) = strTempString
        strTempString = Wheel8(1)

        For i = 1 To iTotalChar - 1
            Wheel8(i) = Wheel8(i + 1)
        Next

        Wheel8(iTotalChar) = strTempString
        strTempString = Wheel7(iTotalChar)

        For i = iTotalChar To 2 Step -1
            Wheel7(i) = Wheel7(i - 1)
        Next

        Wheel7(1) = strTempString
        strTempString = Wheel6(1)

        For i = 1 To iTotalChar - 1
            Wheel6(i) = Wheel6(i + 1)
        Next

        Wheel6(iTotalChar) = strTempString
        strTempString = Wheel5(iTotalChar)

        For i = iTotalChar To 2 Step -1
            Wheel5(i) = Wheel5(i - 1)
        Next

        Wheel5(1) = strTempString
        strTempString = Wheel4(1)

        For i = 1 To iTotalChar - 1
            Wheel4(i) = Wheel4(i + 1)
        Next

        Wheel4(iTotalChar) = strTempString
        strTempString = Wheel3(iTotalChar)

        For i = iTotalChar To 2 Step -1
            Wheel3(i) = Wheel3(i - 1)
        Next

        Wheel3(1) = strTempString
        strTempString = Wheel2(1)

        For i = 1 To iTotalChar - 1
            Wheel2(i) = Wheel2(i + 1)
        Next

        Wheel2(iTotalChar) = strTempString
        strTempString = Wheel1(iTotalChar)

        For i = iTotalChar To 2 Step -1
            Wheel1(i) = Wheel1(i - 1)
        Next

        Wheel1(1) = strTempString

    End Function

    ''' <summary>
    ''' Each character is found on the odd wheel of a pair, and the character at the same position
    ''' on the even wheel goes on to the next pair. After five pairs, the Wheel10 character is the
    ''' output. All wheels then rotate one step, so the output depends on both the character and its
    ''' position in the text.
    ''' </summary>
    Public Function EnigmaEncrypt(ByVal Text As String) As String

        lProcessCount = 0
        ' Assign The Enigma Machine's Ten Wheel Strings.     
        strW10 = " v=6h*BTaJ09s_3~%#5zI1CyZRx-MYVjcQbmUwor2SOe!K87gAfN4pHqEGPldWuDk@nL^i$FtX"
        ' Must match the strings in EnigmaDecrypt exactly for decryption to invert this.
        strW2 = "E THt$8~FLpgYmB0!O6GJCciQ2j#rV3kRKN-lh%ePa4@^o5A_79yx*WbSdqsfzwUZn1MDvI=Xu"
        strW3 = "9 fazRNjLS5rM3d_gvFDeE=o^420pYOJ7CkhbmtP~8cyZq%WTHK6@$uB!#sA-UXQwlnVIx1*iG"
        strW4 = "cW= yJ^vuXlaLGpNn$r6TZ#3mRe%UzESAh5sq_!1o@4fM0-DKkHOwCY2IP7dxFb8~tBi9Qj*Vg"
        strW5 = "^#!mF iWK9J0aLfPpuBAR@kX_rtd*gq3CMVeOn7h=Tv1j~wbIGZ6s28S-zcHl5U4QN%$DoEYxy"
        strW6 = "~c0POH% 8tFbowBN_GM^Isq4prfY$S3viZW!dlKmLC6ygXA=5Q2-JTUVx*D7Ra1#jE9@zhnuke"
        strW7 = "R8u*AFb f-0~ZOYySJC=%VcTEKMBIoaxvGUz$kXsgH3ji4p2L9#qd7PWt6h_l@w!n^er5mQND1"
        strW8 = "7l6zJHgjo*2u%UWRp1Q 5S=c$x3s0-Ibk~^h!aqLN_dyFe@MtGrOwE8PBC#nfY9XDv4ZVimTKA"
        strW9 = "bMIksA=#!0fPURlxWoY3im Ot*wvpDEX^e25dh9TL8J4FZru$1SKQn_c%aHz67q~CBNGy@gjV-"
        strW1 = "AG0S59eXgD7xc1M#=!$tNYInzUh C_wRqO2PFHTv-34Lp%jZk8lsE^ayB6mrbdW*K@QoJVfu~i"

        ' All arrays below are sized from this one length.
        iTotalChar = Len(strW1)

        ReDim Wheel1(iTotalChar)
        ReDim Wheel2(iTotalChar)
        ReDim Wheel3(iTotalChar)
        ReDim Wheel4(iTotalChar)
        ReDim Wheel5(iTotalChar)
        ReDim Wheel6(iTotalChar)
        ReDim Wheel7(iTotalChar)
        ReDim Wheel8(iTotalChar)
        ReDim Wheel9(iTotalChar)
        ReDim Wheel10(iTotalChar)

        ' Load up the Ten buffers with their appropriate characters.     
        For i = 1 To iTotalChar
            Wheel1(i) = Mid(strW1, i, 1)
            Wheel2(i) = Mid(strW2, i, 1)
            Wheel3(i) = Mid(strW3, i, 1)
            Wheel4(i) = Mid(strW4, i, 1)
            Wheel5(i) = Mid(strW5, i, 1)
            Wheel6(i) = Mid(strW6, i, 1)
            Wheel7(i) = Mid(strW7, i, 1)
            Wheel8(i) = Mid(strW8, i, 1)
            Wheel9(i) = Mid(strW9, i, 1)
            Wheel10(i) = Mid(strW10, i, 1)
        Next

        ' Copy a message presented to be encrypted to our message string.      
        strMessage = Text

        ' Loop through and encrypt each character sent.     
        For j = 1 To Len(strMessage)

            strCurrentChar = Mid(strMessage, j, 1)

            ' Carriage return, line feed and double quote are passed through without lookup.
            If strCurrentChar <> Chr(13) And strCurrentChar <> Chr(10) And strCurrentChar <> Chr(34) Then
                For k = 1 To iTotalChar
                    If strCurrentChar = Wheel1(k) Then WheelIndex1 = k
                Next
                ' Example for the first character of a text: "A" is at position 1 of Wheel1, so
                ' WheelIndex1 = 1 and the character passed on is Wheel2(1), "E", which is then
                ' searched for on Wheel3.
                strCurrentChar = Wheel2(WheelIndex1)
                For k = 1 To iTotalChar
                    If strCurrentChar = Wheel3(k) Then WheelIndex2 = k
                Next
                strCurrentChar = Wheel4(WheelIndex2)
                For k = 1 To iTotalChar
                    If strCurrentChar = Wheel5(k) Then WheelIndex3 = k
                Next
                strCurrentChar = Wheel6(WheelIndex3)
                For k = 1 To iTotalChar
                    If strCurrentChar = Wheel7(k) Then WheelIndex4 = k
                Next
                strCurrentChar = Wheel8(WheelIndex4)
                For k = 1 To iTotalChar
                    If strCurrentChar = Wheel9(k) Then WheelIndex5 = k
                Next
                strCurrentChar = Wheel10(WheelIndex5)
                ' Exactly one output character is added per input character, so the ciphertext
                ' length equals the input length.
                strOutput = strOutput & strCurrentChar
            Else
                If strCurrentChar = Chr(34) Then strOutput = strOutput & strCurrentChar
                If strCurrentChar = Chr(13) Then strOutput = strOutput & strCurrentChar
                If strCurrentChar = Chr(10) Then strOutput = strOutput & strCurrentChar
            End If

            ' Rotation happens after every character, pass-through ones included; EnigmaDecrypt
            ' counts on this when it replays and undoes rotations.
            EncryptRotateWheels()
            lProcessCount += 1

            Application.DoEvents()
        Next j

        Dim strReturnText As String

        strReturnText = strOutput
        strMessage = "" 'reset values when complete (memory relief issue)
        strOutput = "" 'reset values when complete (memory relief issue)
        EnigmaEncrypt = strReturnText

    End Function
    ''' <summary>
    ''' Odd-numbered wheels shift left by one, with element 1 moving to the end. Even-numbered
    ''' wheels shift right by one, with the last element moving to the front. For example, Wheel1
    ''' [a,b,c] becomes [b,c,a] and Wheel2 [x,y,z] becomes [z,x,y].
    ''' </summary>
    Private Function EncryptRotateWheels()

        Dim i As Integer
        Dim strTempString As String
        ' The first element is saved before the left shift overwrites it.
        strTempString = Wheel1(1)

        For i = 1 To iTotalChar - 1
            Wheel1(i) = Wheel1(i + 1)
        Next

        Wheel1(iTotalChar) = strTempString
        strTempString = Wheel2(iTotalChar)

        ' Runs downward so each element is copied before it is replaced.
        For i = iTotalChar To 2 Step -1
            Wheel2(i) = Wheel2(i - 1)
        Next

        Wheel2(1) = strTempString
        strTempString = Wheel3(1)

        For i = 1 To iTotalChar - 1
            Wheel3(i) = Wheel3(i + 1)
        Next

        Wheel3(iTotalChar) = strTempString
        strTempString = Wheel4(iTotalChar)

        For i = iTotalChar To 2 Step -1
            Wheel4(i) = Wheel4(i - 1)
        Next

        Wheel4(1) = strTempString
        strTempString = Wheel5(1)

        For i = 1 To iTotalChar - 1
            Wheel5(i) = Wheel5(i + 1)
        Next

        Wheel5(iTotalChar) = strTempString
        strTempString = Wheel6(iTotalChar)

        For i = iTotalChar To 2 Step -1
            Wheel6(i) = Wheel6(i - 1)
        Next

        Wheel6(1) = strTempString
        strTempString = Wheel7(1)

        For i = 1 To iTotalChar - 1
            Wheel7(i) = Wheel7(i + 1)
        Next

        Wheel7(iTotalChar) = strTempString
        strTempString = Wheel8(iTotalChar)

        For i = iTotalChar To 2 Step -1
            Wheel8(i) = Wheel8(i - 1)
        Next

        Wheel8(1) = strTempString
        strTempString = Wheel9(1)

        For i = 1 To iTotalChar - 1
            Wheel9(i) = Wheel9(i + 1)
        Next

        Wheel9(iTotalChar) = strTempString
        strTempString = Wheel10(iTotalChar)

        For i = iTotalChar To 2 Step -1
            Wheel10(i) = Wheel10(i - 1)
        Next
        Wheel10(1) = strTempString

    End Function

    ''' <summary>
    ''' Draws random positions into Wheel2 to Wheel10, then turns each wheel into text by reading
    ''' Wheel1 at those positions. It reads iTotalChar and Wheel1, so both must already be set, as
    ''' the public functions do.
    ''' </summary>
    Private Sub GenerateRandomWheels()
        Dim i As Integer
        Dim j As Integer
        Dim RepeatFlag As Boolean
        ' Randomize seeds Rnd from the system timer, so each run draws a different sequence.
        Randomize()


        ' This segment generates nine completely random wheels.  
        ' To generate a wheel, the randomizer
        ' is used to resolve a number between 1 and the total number of 
        ' characters that are GOING to be used for the wheel.  The code picks the 
        ' number between 1 and the number of characters, and if the character
        ' hasn't been used yet, it is added to the current wheel.  If it has
        ' it will be thrown out and a new number is picked.  Once enough 
        ' numbers have been chosen to fill the length of the wheel, the 
        ' subroutine moves on to the next wheel.

        For i = 1 To iTotalChar
            RepeatFlag = True
            Do While RepeatFlag = True
                ' Rnd returns a value in [0,1), so this yields 1 to iTotalChar. With 74
                ' characters, Rnd = 0.5 gives Int(37 + 1) = 38, and values just under 1 give 74.
                MyValue = CInt(Int(iTotalChar * Rnd() + 1))
                ' Slots 1 to i are scanned. A slot already holding the value sends the loop round
                ' for a new draw, and a slot not yet filled takes the value.
                For j = 1 To i
                    If Wheel2(j) = MyValue Then
                        RepeatFlag = True
                        Exit For
                    Else
                        If Wheel2(j) = "" Then
                            RepeatFlag = False
                            Wheel2(j) = MyValue
                        End If
                    End If
                Next
            Loop
        Next

        For i = 1 To iTotalChar 
            RepeatFlag = True
            Do While RepeatFlag = True
                MyValue = CInt(Int(iTotalChar * Rnd() + 1))
                For j = 1 To i
                    If Wheel3(j) = MyValue Then
                        RepeatFlag = True
                        Exit For
                    Else
                        If Wheel3(j) = "" Then
                            RepeatFlag = False
                            Wheel3(j) = MyValue
                        End If
                    End If
                Next
            Loop
        Next
        For i = 1 To iTotalChar
            RepeatFlag = True
            Do While RepeatFlag = True
                MyValue = CInt(Int(iTotalChar * Rnd() + 1))
                For j = 1 To i
                    If Wheel4(j) = MyValue Then
                        RepeatFlag = True
                        Exit For
                    Else
                        If Wheel4(j) = "" Then
                            RepeatFlag = False
                            Wheel4(j) = MyValue
                        End If
                    End If
                Next
            Loop
        Next
        For i = 1 To iTotalChar
            RepeatFlag = True
            Do While RepeatFlag = True
                MyValue = CInt(Int(iTotalChar * Rnd() + 1))
                For j = 1 To i
                    If Wheel5(j) = MyValue Then
                        RepeatFlag = True
                        Exit For
                    Else
                        If Wheel5(j) = "" Then
                            RepeatFlag = False
                            Wheel5(j) = MyValue
                        End If
                    End If
                Next
            Loop
        Next
        For i = 1 To iTotalChar
            RepeatFlag = True
            Do While RepeatFlag = True
                MyValue = CInt(Int(iTotalChar * Rnd() + 1))
                For j = 1 To i
                    If Wheel6(j) = MyValue Then
                        RepeatFlag = True
                        Exit For
                    Else
                        If Wheel6(j) = "" Then
                            RepeatFlag = False
                            Wheel6(j) = MyValue
                        End If
                    End If
                Next
            Loop
        Next
        For i = 1 To iTotalChar
            RepeatFlag = True
            Do While RepeatFlag = True
                MyValue = CInt(Int(iTotalChar * Rnd() + 1))
                For j = 1 To i
                    If Wheel7(j) = MyValue Then
                        RepeatFlag = True
                        Exit For
                    Else
                        If Wheel7(j) = "" Then
                            RepeatFlag = False
                            Wheel7(j) = MyValue
                        End If
                    End If
                Next
            Loop
        Next
        For i = 1 To iTotalChar
            RepeatFlag = True
            Do While RepeatFlag = True
                MyValue = CInt(Int(iTotalChar * Rnd() + 1))
                For j = 1 To i
                    If Wheel8(j) = MyValue Then
                        RepeatFlag = True
                        Exit For
                    Else
                        If Wheel8(j) = "" Then
                            RepeatFlag = False
                            Wheel8(j) = MyValue
                        End If
                    End If
                Next
            Loop
        Next
        For i = 1 To iTotalChar
            RepeatFlag = True
            Do While RepeatFlag = True
                MyValue = CInt(Int(iTotalChar * Rnd() + 1))
                For j = 1 To i
                    If Wheel9(j) = MyValue Then
                        RepeatFlag = True
                        Exit For
                    Else
                        If Wheel9(j) = "" Then
                            RepeatFlag = False
                            Wheel9(j) = MyValue
                        End If
                    End If
                Next
            Loop
        Next
        For i = 1 To iTotalChar
            RepeatFlag = True
            Do While RepeatFlag = True
                MyValue = CInt(Int(iTotalChar * Rnd() + 1))
                For j = 1 To i
                    If Wheel10(j) = MyValue Then
                        RepeatFlag = True
                        Exit For
                    Else
                        If Wheel10(j) = "" Then
                            RepeatFlag = False
                            Wheel10(j) = MyValue
                        End If
                    End If
                Next
            Loop
        Next

        ' Once the wheel is generated in the vector above, we can use it to
        ' replace the characters in our ENIGMA MACHINE WHEELS.  They are  
        ' replaced with characters from the master vector according to the
        ' values in the wheel vectors.
        For i = 1 To iTotalChar
            ' After generation each Wheel2 slot holds a position, so Wheel1(Wheel2(i)) is the
            ' Wheel1 character at that position, appended in slot order.
            Wheel2String = Wheel2String & Wheel1(Wheel2(i))
        Next
        For i = 1 To iTotalChar
            Wheel3String = Wheel3String & Wheel1(Wheel3(i))
        Next
        For i = 1 To iTotalChar
            Wheel4String = Wheel4String & Wheel1(Wheel4(i))
        Next
        For i = 1 To iTotalChar
            Wheel5String = Wheel5String & Wheel1(Wheel5(i))
        Next
        For i = 1 To iTotalChar
            Wheel6String = Wheel6String & Wheel1(Wheel6(i))
        Next
        For i = 1 To iTotalChar
            Wheel7String = Wheel7String & Wheel1(Wheel7(i))
        Next
        For i = 1 To iTotalChar
            Wheel8String = Wheel8String & Wheel1(Wheel8(i))
        Next
        For i = 1 To iTotalChar
            Wheel9String = Wheel9String & Wheel1(Wheel9(i))
        Next
        For i = 1 To iTotalChar
            Wheel10String = Wheel10String & Wheel1(Wheel10(i))
        Next

    End Sub

End Module
