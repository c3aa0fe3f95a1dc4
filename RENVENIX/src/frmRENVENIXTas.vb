''' <summary>
''' Implements an on-screen keyboard that types into the text box tbTes by focusing it and replaying
''' each button's label through SendKeys. Shift, Caps Lock and AltGr have no separate key maps: they
''' rewrite button labels, and the character handlers send whatever label is showing. Shift state is
''' read from keyShft's back color, AltGr from keyAltGr's color or keyEacc's label, and Caps Lock
''' from the lock field. Held keys repeat through the tmrPls timer, which resends the string stored
''' in tbTes.Tag. Confirming sets DialogResult to OK, and Testo then returns the typed text.
''' </summary>
Public Class frmRENVENIXTas
    Dim TstSlv As String
    Dim Del As Boolean
    ''' <summary>
    ''' Caps Lock state, True while the letter keys show uppercase. Both Shift handlers skip the
    ''' letter keys while it is set, so under Caps Lock Shift changes only digits and symbols.
    ''' </summary>
    Dim lock As Boolean

    ''' <summary>
    ''' The text typed so far. Setting it before the form is shown preloads the box, and reading it
    ''' after an OK close gives the result.
    ''' </summary>
    Public Property Testo() As String
        Get
            Return tbTes.Text
        End Get
        Set(ByVal value As String)
            tbTes.Text = value
        End Set
    End Property

    Public Property PasswordChar() As Char
        Get
            Return tbTes.PasswordChar
        End Get
        Set(ByVal value As Char)
            tbTes.PasswordChar = value
            ' A WinForms TextBox masks input only when Multiline is off, so assigning a mask
            ' character also switches the box to single-line mode.
            If Not IsNothing(value) Then
                tbTes.Multiline = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Escape is sent without first focusing tbTes, so it goes to whichever control has focus at
    ''' that moment.
    ''' </summary>
    Private Sub KeyEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyEsc.Click
        SendKeys.Send("{ESC}")
    End Sub

    ''' <summary>
    ''' Toggles Shift for both Shift buttons together. An active AltGr is released first, so the
    ''' four keys it changes get their plain labels back before Shift rewrites them.
    ''' </summary>
    Private Sub keyShft2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyShft2.Click
        If keyAltGr.BackColor.Equals(Color.CadetBlue) Then
            keyAltGr_Click(Nothing, EventArgs.Empty)
        End If
        ' Shift is currently on (keyShft alone is the flag, and both buttons are always recolored
        ' together), so every key returns to its unshifted label.
        If keyShft.BackColor.Equals(System.Drawing.Color.PaleTurquoise) Then
            keyShft2.BackColor = Color.Transparent
            keyShft.BackColor = System.Drawing.Color.Transparent
            keySlh.Text = "\"
            key1.Text = "1"
            key2.Text = "2"
            key3.Text = "3"
            key4.Text = "4"
            key5.Text = "5"
            key6.Text = "6"
            key7.Text = "7"
            key8.Text = "8"
            key9.Text = "9"
            key0.Text = "0"
            keyApi.Text = "'"
            keyIacc.Text = "ì"
            ' With Caps Lock on, the letters stay uppercase, so Shift does not flip them back to
            ' lowercase.
            If Not lock Then
                keyQ.Text = "q"
                keyW.Text = "w"
                keyE.Text = "e"
                keyR.Text = "r"
                keyT.Text = "t"
                keyY.Text = "y"
                keyU.Text = "u"
                keyI.Text = "i"
                keyO.Text = "o"
                keyP.Text = "p"
                keyA.Text = "a"
                keyS.Text = "s"
                keyD.Text = "d"
                keyF.Text = "f"
                keyG.Text = "g"
                keyH.Text = "h"
                keyJ.Text = "j"
                keyK.Text = "k"
                keyL.Text = "l"
                KeyZ.Text = "z"
                keyX.Text = "x"
                keyC.Text = "c"
                keyV.Text = "v"
                keyB.Text = "b"
                keyN.Text = "n"
                keyM.Text = "m"
            End If
            keyVir.Text = ","
            keyPun.Text = "."
            keyTra.Text = "-"
            keyOacc.Text = "ò"
            KeyAacc.Text = "à"
            keyUacc.Text = "ù"
            keyMin.Text = "<"
            keyEacc.Text = "è"
            keyPiu.Text = "+"
        Else
            ' Shift is currently off: mark both Shift keys as active and show the shifted symbols.
            keyShft.BackColor = System.Drawing.Color.PaleTurquoise
            keyShft2.BackColor = System.Drawing.Color.PaleTurquoise
            keySlh.Text = "|"
            key1.Text = "!"
            ' The doubled quote inside the literal is a single double-quote character.
            key2.Text = """"
            key3.Text = "£"
            key4.Text = "$"
            key5.Text = "%"
            ' A button treats a single ampersand as a mnemonic prefix, so the label holds "&&" to
            ' display one ampersand. key6_Click tests for this doubled text.
            key6.Text = "&&"
            key7.Text = "/"
            key8.Text = "("
            key9.Text = ")"
            key0.Text = "="
            keyApi.Text = "?"
            ' This key keeps the same label when shifted.
            keyIacc.Text = "ì"
            If Not lock Then
                keyQ.Text = "Q"
                keyW.Text = "W"
                keyE.Text = "E"
                keyR.Text = "R"
                keyT.Text = "T"
                keyY.Text = "Y"
                keyU.Text = "U"
                keyI.Text = "I"
                keyO.Text = "O"
                keyP.Text = "P"
                keyA.Text = "A"
                keyS.Text = "S"
                keyD.Text = "D"
                keyF.Text = "F"
                keyG.Text = "G"
                keyH.Text = "H"
                keyJ.Text = "J"
                keyK.Text = "K"
                keyL.Text = "L"
                KeyZ.Text = "Z"
                keyX.Text = "X"
                keyC.Text = "C"
                keyV.Text = "V"
                keyB.Text = "B"
                keyN.Text = "N"
                keyM.Text = "M"
            End If
            keyVir.Text = ";"
            keyPun.Text = ":"
            keyTra.Text = "_"
            keyOacc.Text = "ç"
            KeyAacc.Text = "°"
            keyUacc.Text = "§"
            keyMin.Text = ">"
            keyEacc.Text = "é"
            keyPiu.Text = "*"
        End If
    End Sub

    ''' <summary>
    ''' Same layout switch as keyShft2_Click, reached from the left Shift key.
    ''' </summary>
    Private Sub keyShft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyShft.Click
        ' This body repeats keyShft2_Click line for line, so any change to a Shift label map must
        ' be made in both handlers.
        If keyAltGr.BackColor.Equals(Color.CadetBlue) Then
            keyAltGr_Click(Nothing, EventArgs.Empty)
        End If
        If keyShft.BackColor.Equals(System.Drawing.Color.PaleTurquoise) Then
            keyShft2.BackColor = Color.Transparent
            keyShft.BackColor = System.Drawing.Color.Transparent
            keySlh.Text = "\"
            key1.Text = "1"
            key2.Text = "2"
            key3.Text = "3"
            key4.Text = "4"
            key5.Text = "5"
            key6.Text = "6"
            key7.Text = "7"
            key8.Text = "8"
            key9.Text = "9"
            key0.Text = "0"
            keyApi.Text = "'"
            keyIacc.Text = "ì"
            If Not lock Then
                keyQ.Text = "q"
                keyW.Text = "w"
                keyE.Text = "e"
                keyR.Text = "r"
                keyT.Text = "t"
                keyY.Text = "y"
                keyU.Text = "u"
                keyI.Text = "i"
                keyO.Text = "o"
                keyP.Text = "p"
                keyA.Text = "a"
                keyS.Text = "s"
                keyD.Text = "d"
                keyF.Text = "f"
                keyG.Text = "g"
                keyH.Text = "h"
                keyJ.Text = "j"
                keyK.Text = "k"
                keyL.Text = "l"
                KeyZ.Text = "z"
                keyX.Text = "x"
                keyC.Text = "c"
                keyV.Text = "v"
                keyB.Text = "b"
                keyN.Text = "n"
                keyM.Text = "m"
            End If
            keyVir.Text = ","
            keyPun.Text = "."
            keyTra.Text = "-"
            keyOacc.Text = "ò"
            KeyAacc.Text = "à"
            keyUacc.Text = "ù"
            keyMin.Text = "<"
            keyEacc.Text = "è"
            keyPiu.Text = "+"
        Else
            keyShft.BackColor = System.Drawing.Color.PaleTurquoise
            keyShft2.BackColor = System.Drawing.Color.PaleTurquoise
            keySlh.Text = "|"
            key1.Text = "!"
            key2.Text = """"
            key3.Text = "£"
            key4.Text = "$"
            key5.Text = "%"
            key6.Text = "&&"
            key7.Text = "/"
            key8.Text = "("
            key9.Text = ")"
            key0.Text = "="
            keyApi.Text = "?"
            keyIacc.Text = "ì"
            If Not lock Then
                keyQ.Text = "Q"
                keyW.Text = "W"
                keyE.Text = "E"
                keyR.Text = "R"
                keyT.Text = "T"
                keyY.Text = "Y"
                keyU.Text = "U"
                keyI.Text = "I"
                keyO.Text = "O"
                keyP.Text = "P"
                keyA.Text = "A"
                keyS.Text = "S"
                keyD.Text = "D"
                keyF.Text = "F"
                keyG.Text = "G"
                keyH.Text = "H"
                keyJ.Text = "J"
                keyK.Text = "K"
                keyL.Text = "L"
                KeyZ.Text = "Z"
                keyX.Text = "X"
                keyC.Text = "C"
                keyV.Text = "V"
                keyB.Text = "B"
                keyN.Text = "N"
                keyM.Text = "M"
            End If
            keyVir.Text = ";"
            keyPun.Text = ":"
            keyTra.Text = "_"
            keyOacc.Text = "ç"
            KeyAacc.Text = "°"
            keyUacc.Text = "§"
            keyMin.Text = ">"
            keyEacc.Text = "é"
            keyPiu.Text = "*"
        End If
    End Sub

    ''' <summary>
    ''' Toggles Caps Lock by flipping lock and setting all 26 letter labels. Shift colors and symbol
    ''' keys are left alone, so with Shift on the letters take the Caps Lock case until Shift is
    ''' toggled again.
    ''' </summary>
    Private Sub keyLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyLock.Click
        If lock Then
            lock = False
            keyQ.Text = "q"
            keyW.Text = "w"
            keyE.Text = "e"
            keyR.Text = "r"
            keyT.Text = "t"
            keyY.Text = "y"
            keyU.Text = "u"
            keyI.Text = "i"
            keyO.Text = "o"
            keyP.Text = "p"
            keyA.Text = "a"
            keyS.Text = "s"
            keyD.Text = "d"
            keyF.Text = "f"
            keyG.Text = "g"
            keyH.Text = "h"
            keyJ.Text = "j"
            keyK.Text = "k"
            keyL.Text = "l"
            KeyZ.Text = "z"
            keyX.Text = "x"
            keyC.Text = "c"
            keyV.Text = "v"
            keyB.Text = "b"
            keyN.Text = "n"
            keyM.Text = "m"
        Else
            ' Turning Caps Lock on uppercases every letter whether or not Shift is active.
            lock = True
            keyQ.Text = "Q"
            keyW.Text = "W"
            keyR.Text = "R"
            keyT.Text = "T"
            keyY.Text = "Y"
            keyU.Text = "U"
            keyI.Text = "I"
            keyO.Text = "O"
            keyP.Text = "P"
            keyA.Text = "A"
            keyS.Text = "S"
            keyD.Text = "D"
            keyF.Text = "F"
            keyG.Text = "G"
            keyH.Text = "H"
            keyJ.Text = "J"
            keyK.Text = "K"
            keyL.Text = "L"
            KeyZ.Text = "Z"
            keyX.Text = "X"
            keyC.Text = "C"
            keyV.Text = "V"
            keyB.Text = "B"
            keyN.Text = "N"
            keyM.Text = "M"
            keyE.Text = "E"
        End If
    End Sub

    ''' <summary>
    ''' Toggles AltGr. Here the active state is detected by keyEacc showing "[", while other
    ''' handlers test keyAltGr's CadetBlue color. Both are set and cleared together in this method,
    ''' so the two checks agree.
    ''' </summary>
    Private Sub keyAltGr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyAltGr.Click
        If keyEacc.Text = "[" Then
            ' Leaving AltGr puts back the plain labels of the four symbol keys.
            keyAltGr.BackColor = Color.Transparent
            keyOacc.Text = "ò"
            KeyAacc.Text = "à"
            keyEacc.Text = "è"
            keyPiu.Text = "+"
            ' keyE takes its case from keyQ, so the restored E matches the letter case in use. For
            ' example, with Caps Lock on keyQ shows "Q", so E comes back as "E".
            If keyQ.Text = "q" Then
                keyE.Text = "e"
            Else
                keyE.Text = "E"
            End If
        Else
            ' Entering AltGr overwrites four symbol keys and the E key ("€"). Any Shift labels on
            ' those keys are lost. CadetBlue marks AltGr as active for the keys that release it.
            keyAltGr.BackColor = Color.CadetBlue
            keyOacc.Text = "@"
            KeyAacc.Text = "#"
            keyE.Text = "€"
            keyEacc.Text = "["
            keyPiu.Text = "]"
        End If
    End Sub

    ''' <summary>
    ''' AltGr works for one key only: after the character is sent, keyAltGr_Click toggles AltGr off
    ''' again. Both branches send the same string.
    ''' </summary>
    Private Sub keyPiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyPiu.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        If keyAltGr.BackColor.Equals(Color.CadetBlue) Then
            ' The label is wrapped in braces because SendKeys reads a bare "+" as the Shift
            ' modifier. "{+}" types a literal plus, and the shifted "*" and the AltGr "]" go
            ' through the same way.
            SendKeys.Send("{" & KeyActual.Text & "}")
            keyAltGr_Click(Nothing, EventArgs.Empty)
        Else
            SendKeys.Send("{" & KeyActual.Text & "}")
        End If
    End Sub

    ''' <summary>
    ''' Like the other AltGr-aware keys, it sends the current label ("ò", "ç" or "@") and then
    ''' releases AltGr after one use.
    ''' </summary>
    Private Sub keyOacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyOacc.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        If keyAltGr.BackColor.Equals(Color.CadetBlue) Then
            SendKeys.Send(KeyActual.Text)
            keyAltGr_Click(Nothing, EventArgs.Empty)
        Else
            SendKeys.Send(KeyActual.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sends "à", "°" or, under AltGr, "#", with the same one-use release of AltGr.
    ''' </summary>
    Private Sub KeyAacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyAacc.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        If keyAltGr.BackColor.Equals(Color.CadetBlue) Then
            SendKeys.Send(KeyActual.Text)
            keyAltGr_Click(Nothing, EventArgs.Empty)
        Else
            SendKeys.Send(KeyActual.Text)
        End If
    End Sub

    ''' <summary>
    ''' Under AltGr the label is "€" and is sent as it stands. In other states it is the letter in
    ''' its current case.
    ''' </summary>
    Private Sub keyE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyE.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        If keyAltGr.BackColor.Equals(Color.CadetBlue) Then
            SendKeys.Send(KeyActual.Text)
            keyAltGr_Click(Nothing, EventArgs.Empty)
        Else
            SendKeys.Send(KeyActual.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sends "è", "é" or, under AltGr, "[", then releases AltGr if it was active.
    ''' </summary>
    Private Sub keyEacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyEacc.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        If keyAltGr.BackColor.Equals(Color.CadetBlue) Then
            SendKeys.Send(KeyActual.Text)
            keyAltGr_Click(Nothing, EventArgs.Empty)
        Else
            SendKeys.Send(KeyActual.Text)
        End If
    End Sub

    ''' <summary>
    ''' Letter keys type their current label, so case comes from the Shift and Caps Lock label
    ''' switches and not from any modifier sent here. Focusing tbTes first makes SendKeys deliver
    ''' the keystroke to the text box and not to the clicked button.
    ''' </summary>
    Private Sub keyQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyQ.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyW.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyR.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    ''' <summary>
    ''' AltGr never changes this key's label, so it sends "ù" or "§" and leaves AltGr as it is.
    ''' </summary>
    Private Sub keyUacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyUacc.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyT.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyI.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyU.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyY.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyO.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyP.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyIacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyIacc.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyApi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyApi.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    ''' <summary>
    ''' Sends "\" or "|" depending on Shift. Neither is special to SendKeys, so no braces are
    ''' needed.
    ''' </summary>
    Private Sub keySlh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keySlh.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub key0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key0.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub key1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key1.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub key2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key2.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub key3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key3.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub key4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key4.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    ''' <summary>
    ''' Wrapped in braces because the shifted label "%" is the Alt modifier in SendKeys. Unshifted,
    ''' "{5}" still types 5.
    ''' </summary>
    Private Sub key5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key5.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send("{" & KeyActual.Text & "}")
    End Sub

    ''' <summary>
    ''' Shifted, the label text is "&amp;&amp;" (one displayed ampersand), so the literal "{&amp;}"
    ''' is sent and not the two-character label.
    ''' </summary>
    Private Sub key6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key6.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        If KeyActual.Text = "&&" Then
            SendKeys.Send("{&}")
        Else
            SendKeys.Send(KeyActual.Text)
        End If
    End Sub

    Private Sub key7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key7.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    ''' <summary>
    ''' Wrapped in braces because SendKeys uses parentheses for grouping, which would swallow the
    ''' shifted "(". Unshifted, "{8}" still types 8.
    ''' </summary>
    Private Sub key8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key8.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send("{" & KeyActual.Text & "}")
    End Sub

    ''' <summary>
    ''' Same bracing as key8, here for the shifted ")".
    ''' </summary>
    Private Sub key9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key9.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send("{" & KeyActual.Text & "}")
    End Sub

    Private Sub KeyZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyZ.Click
        tbTes.Focus()
        Dim KeyActual As System.Windows.Forms.Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyX.Click
        tbTes.Focus()
        Dim KeyActual As System.Windows.Forms.Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyV.Click
        tbTes.Focus()
        Dim KeyActual As System.Windows.Forms.Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyB.Click
        tbTes.Focus()
        Dim KeyActual As System.Windows.Forms.Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    ''' <summary>
    ''' Sends "," or ";" without braces, since neither has a meaning in SendKeys.
    ''' </summary>
    Private Sub keyVir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyVir.Click
        tbTes.Focus()
        Dim KeyActual As System.Windows.Forms.Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyM.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyN.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyMin.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyPun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyPun.Click
        tbTes.Focus()
        Dim KeyActual As System.Windows.Forms.Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyTra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyTra.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyC.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyS.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyF.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyG.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyK.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyJ.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyH.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyL.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyD.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    Private Sub keyA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyA.Click
        tbTes.Focus()
        Dim KeyActual As Button = CType(sender, Button)
        SendKeys.Send(KeyActual.Text)
    End Sub

    ''' <summary>
    ''' Disables the function keys and the Ctrl, Win, Alt and Menu keys. Tab is the only one of this
    ''' group left enabled, and keyTab_Click sends it.
    ''' </summary>
    Private Sub frmRENVENIXTas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        keyF1.Enabled = False
        keyF2.Enabled = False
        keyF3.Enabled = False
        keyF4.Enabled = False
        keyF5.Enabled = False
        keyF6.Enabled = False
        keyF7.Enabled = False
        keyF8.Enabled = False
        keyF9.Enabled = False
        keyF10.Enabled = False
        keyF11.Enabled = False
        keyF12.Enabled = False
        keyCtrl.Enabled = False
        keyTab.Enabled = True
        keyWin.Enabled = False
        keyAlt.Enabled = False
        KeyWin2.Enabled = False
        keyMenu.Enabled = False
        keyCtrl2.Enabled = False

    End Sub

    ''' <summary>
    ''' Starts press-and-hold repeat. One backspace is sent at once, its SendKeys code is stored in
    ''' tbTes.Tag for tmrPls to resend, and the timer is armed at 150 ms. Pressing on an empty box
    ''' does nothing.
    ''' </summary>
    Private Sub keyBksp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles keyBksp.MouseDown
        If Not tbTes.Text = "" Then
            tbTes.Focus()
            SendKeys.Send("{bksp}")
            tbTes.Tag = "{bksp}"
            tmrPls.Interval = 150
            tmrPls.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Releasing the key stops the repeat. Clearing Tag also makes a tick that is already running
    ''' do nothing.
    ''' </summary>
    Private Sub keyBksp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles keyBksp.MouseUp
        tmrPls.Enabled = False
        tbTes.Tag = Nothing
    End Sub

    ''' <summary>
    ''' Repeat tick shared by every held key: it resends whatever string tbTes.Tag holds. The timer
    ''' is switched off before sending and re-armed afterwards, so the next send is 150 ms after
    ''' this one. Repeat also stops once the box is empty, even while the key is still held.
    ''' </summary>
    Private Sub tmrPls_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrPls.Elapsed
        If Not IsNothing(tbTes.Tag) Then
            tmrPls.Enabled = False
            If Not tbTes.Text = "" Then
                SendKeys.Send(CStr(tbTes.Tag))
                tmrPls.Interval = 150
                tmrPls.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Space repeats like backspace, but it is sent on press even when the box is empty.
    ''' </summary>
    Private Sub keyBar_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles keyBar.MouseDown
        tbTes.Focus()
        SendKeys.Send(" ")
        tbTes.Tag = " "
        tmrPls.Interval = 150
        tmrPls.Enabled = True
    End Sub

    Private Sub keyBar_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles keyBar.MouseUp
        tmrPls.Enabled = False
        tbTes.Tag = Nothing
    End Sub

    ''' <summary>
    ''' The arrow keys use the same press-and-hold pattern, storing their SendKeys codes ({UP},
    ''' {LEFT}, {RIGHT}, {DOWN}) in Tag for the timer.
    ''' </summary>
    Private Sub KeySu_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KeySu.MouseDown
        tbTes.Focus()
        SendKeys.Send("{UP}")
        tbTes.Tag = "{UP}"
        tmrPls.Interval = 150
        tmrPls.Enabled = True
    End Sub

    Private Sub KeySu_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KeySu.MouseUp
        tmrPls.Enabled = False
        tbTes.Tag = Nothing
    End Sub

    Private Sub keySin_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles keySin.MouseUp
        tmrPls.Enabled = False
        tbTes.Tag = Nothing
    End Sub

    ''' <summary>
    ''' Caret left, repeating every 150 ms while held. keySin_MouseUp stops it.
    ''' </summary>
    Private Sub keySin_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles keySin.MouseDown
        tbTes.Focus()
        SendKeys.Send("{LEFT}")
        tbTes.Tag = "{LEFT}"
        tmrPls.Interval = 150
        tmrPls.Enabled = True
    End Sub

    Private Sub keyDes_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles keyDes.MouseUp
        tmrPls.Enabled = False
        tbTes.Tag = Nothing
    End Sub

    ''' <summary>
    ''' Caret right, repeating every 150 ms while held. keyDes_MouseUp stops it.
    ''' </summary>
    Private Sub keyDes_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles keyDes.MouseDown
        tbTes.Focus()
        SendKeys.Send("{RIGHT}")
        tbTes.Tag = "{RIGHT}"
        tmrPls.Interval = 150
        tmrPls.Enabled = True
    End Sub

    ''' <summary>
    ''' Caret down, repeating every 150 ms while held. keyGiu_MouseUp stops it.
    ''' </summary>
    Private Sub keyGiu_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles keyGiu.MouseDown
        tbTes.Focus()
        SendKeys.Send("{DOWN}")
        tbTes.Tag = "{DOWN}"
        tmrPls.Interval = 150
        tmrPls.Enabled = True
    End Sub

    Private Sub keyGiu_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles keyGiu.MouseUp
        tmrPls.Enabled = False
        tbTes.Tag = Nothing
    End Sub

    ''' <summary>
    ''' Puts focus back on tbTes after each change so the next SendKeys lands in it, and keeps the
    ''' I-beam cursor over the box.
    ''' </summary>
    Private Sub tbTes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTes.TextChanged
        tbTes.Focus()
        tbTes.Cursor = Cursors.IBeam
    End Sub

    ''' <summary>
    ''' Like Escape, Tab is sent to the focused control without tbTes being focused first.
    ''' </summary>
    Private Sub keyTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyTab.Click
        SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Confirms the form. DialogResult OK lets a ShowDialog caller tell confirmation apart from
    ''' cancellation before it reads Testo.
    ''' </summary>
    Private Sub RenvenixButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenvenixButton1.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without setting DialogResult to OK, so the caller does not treat the text as
    ''' confirmed.
    ''' </summary>
    Private Sub RenvenixButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenvenixButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter confirms the form instead of typing a line break, with the same effect as
    ''' RenvenixButton1.
    ''' </summary>
    Private Sub keyEnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyEnt.Click
        RenvenixButton1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shared by F1 and F2. Both buttons are disabled at load, so no click reaches this handler
    ''' while they stay disabled.
    ''' </summary>
    Private Sub keyF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles keyF1.Click, keyF2.Click

    End Sub
End Class
