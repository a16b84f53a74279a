''' <summary>
''' A four-part IPv4 entry control in which each Quad box holds one octet. Keystrokes are filtered
''' to digits, and "." or Enter moves to the next box, while a full three-digit octet advances focus
''' on its own. IPAddress rebuilds the dotted string from the boxes on every read, and every write
''' goes through IsIPAddress, which raises InvalidIP and throws on a bad string. buIP holds the last
''' committed address: it is updated on Enter or when the fourth octet reaches three digits, and
''' Escape restores it. IPChanged comes from IPHasChanged on the first key press, and IPEntered
''' comes when the last octet is completed.
''' </summary>
Public Class IPTextBox

    '*** Variables ***
    Private sIP As String = "127.0.0.1"             'Current IP Address
    ''' <summary>
    ''' Last committed address; ValidateKeys writes it back into the boxes when Escape is pressed.
    ''' </summary>
    Private buIP As String = "127.0.0.1"            'Back up IP Address
    Private sHost As String                         'Current Hostname
    Private buHost As String                        'Backup Hostname

    ''' <summary>
    ''' Only IPHasChanged sets this and nothing resets it, so IPChanged is raised at most once per
    ''' instance.
    ''' </summary>
    Private bHasChanged As Boolean = False

    Private GetHostThread As System.Threading.Thread

    '*** Delegates ***
    Private Delegate Sub dSetToolTips()


    '*** Events ***
    Public Event InvalidIP(ByVal Address As String)
    Public Event IPChanged()
    Public Event IPEntered()

    '*** Properties ***
    Public Property IPAddress() As String
        Get

            sIP = Quad1.Text & "."
            sIP &= Quad2.Text & "."
            sIP &= Quad3.Text & "."
            sIP &= Quad4.Text

            Return sIP

        End Get
        Set(ByVal value As String)
            Dim sQuad(3) As String
            ' With the default AllowError, an invalid value raises InvalidIP and throws, so the
            ' caller gets an exception and the boxes keep their old text.
            If IsIPAddress(value, sQuad) Then
                'Set the IP address and control values
                sIP = value
                Quad1.Text = sQuad(0)
                Quad2.Text = sQuad(1)
                Quad3.Text = sQuad(2)
                Quad4.Text = sQuad(3)

                'Backup the IP address
                If value <> buIP Then
                    ' A new address becomes the backup; setting the backup itself, as Escape does,
                    ' restores the saved hostname instead.
                    buIP = sIP
                Else
                    sHost = buHost
                End If
            End If
        End Set
    End Property

    Public Property TextBackColor() As System.Drawing.Color
        Get
            ' Both colour properties set all four boxes alike but report only Quad1's colour.
            Return Quad1.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Try
                Me.Quad1.BackColor = value
                Me.Quad2.BackColor = value
                Me.Quad3.BackColor = value
                Me.Quad4.BackColor = value
            Catch
            End Try
        End Set
    End Property

    Public Property TextColor() As System.Drawing.Color
        Get
            Return Quad1.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Try
                Me.Quad1.ForeColor = value
                Me.Quad2.ForeColor = value
                Me.Quad3.ForeColor = value
                Me.Quad4.ForeColor = value
            Catch
            End Try
        End Set
    End Property

    '*** Subroutines ***

    Private Sub IPAddress_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize snaps back to this fixed size; the repeat Resize this raises finds the size
        ' unchanged.
        Me.Size = New System.Drawing.Size(176, 30)
    End Sub

    '*** Control Events ***
    Private Sub Quad1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Quad1.KeyPress
        ' Each of the first three boxes passes its successor so "." or Enter can jump there.
        ValidateKeys(Quad2, e)
    End Sub

    Private Sub Quad2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Quad2.KeyPress
        ValidateKeys(Quad3, e)
    End Sub

    Private Sub Quad3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Quad3.KeyPress
        ValidateKeys(Quad4, e)
    End Sub

    Private Sub Quad4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Quad4.KeyPress
        ' The dot still reaches ValidateKeys below, which swallows it as a non-digit, so it is
        ' never typed into the last box.
        If e.KeyChar = "." Then
            RaiseEvent IPEntered()
        End If
        ' Enter commits the current address as the backup before focus leaves the control; the Cr
        ' is then also suppressed by ValidateKeys.
        If e.KeyChar = Microsoft.VisualBasic.ControlChars.Cr Then
            buIP = Me.IPAddress
            RaiseEvent IPEntered()
            ' Needs the control to sit in a container, because GoToNextControl uses Parent.
            GoToNextControl()
        End If
        ValidateKeys(e)
    End Sub

    Private Sub Quad1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Quad1.TextChanged
        QuadTextChanged(Quad1, Quad2)
    End Sub

    Private Sub Quad2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Quad2.TextChanged
        QuadTextChanged(Quad2, Quad3)
    End Sub

    Private Sub Quad3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Quad3.TextChanged
        QuadTextChanged(Quad3, Quad4)
    End Sub

    Private Sub Quad4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Quad4.TextChanged
        QuadTextChanged(Quad4)
    End Sub

    Private Sub Quad1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Quad1.Enter
        Quad1.SelectAll()
    End Sub

    Private Sub Quad2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Quad2.Enter
        Quad2.SelectAll()
    End Sub

    Private Sub Quad3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Quad3.Enter
        Quad3.SelectAll()
    End Sub

    Private Sub Quad4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Quad4.Enter
        Quad4.SelectAll()
    End Sub

    Private Function IsIPAddress(ByVal IP As String, ByRef sQuad() As String, Optional ByVal AllowError As Boolean = True) As Boolean
        Dim i As Integer
        Dim bIsIP As Boolean = True
        Try
            Dim sIPParts(3) As String
            Dim Quad As Integer = 0

            sIPParts(0) = ""
            ' Splits on dots by hand; a fifth part, as in "1.2.3.4.5", indexes past sIPParts(3)
            ' and lands in the Catch as invalid.
            For i = 1 To IP.Length
                If Mid(IP, i, 1) = "." Then
                    Quad = Quad + 1
                    sIPParts(Quad) = ""
                Else
                    sIPParts(Quad) &= Mid(IP, i, 1)
                End If
            Next

            ' Fewer than three dots, as in "1.2.3", leave sIPParts(3) as Nothing, which IsNumeric
            ' rejects.
            For i = 0 To 3
                ' An out-of-range part, for example 300, or one that is blank or not a number, is
                ' not copied into sQuad, so the boxes are never set from it.
                If Not IsNumeric(sIPParts(i)) OrElse Val(sIPParts(i)) < 0 Or Val(sIPParts(i)) > 255 Then
                    bIsIP = False
                Else
                    sQuad(i) = sIPParts(i)
                End If
            Next
        Catch
            bIsIP = False
        End Try

        ' Callers passing AllowError False get only the Boolean; the property setter uses the
        ' default, so for it an invalid string always ends in the thrown exception.
        If AllowError And Not bIsIP Then
            RaiseEvent InvalidIP(IP)
            Dim Exception As New System.Exception
            Exception.Source = "IP Address"
            Throw Exception
        End If

        Return bIsIP
    End Function

    'Check the current quad's value is between 0 and 255
    Private Sub QuadTextChanged(ByRef CurrentQuad As System.Windows.Forms.TextBox)

        ' Assigning the text raises TextChanged again, so this method re-enters with "255"; typing
        ' "300" shows "255".
        If Val(CurrentQuad.Text) > 255 Then
            CurrentQuad.Text = "255"

        End If

        ' In the last box, three digits count as a finished address: it becomes the backup and
        ' IPEntered is raised.
        If CurrentQuad.Text.Length = 3 Then
            buIP = Me.IPAddress
            RaiseEvent IPEntered()
        ElseIf CurrentQuad.Text.Length = 0 Then
            ' An emptied box shows "0" selected, so the next digit typed replaces it instead of
            ' giving "05".
            CurrentQuad.Text = "0"
            CurrentQuad.SelectAll()
        End If
    End Sub

    Private Sub QuadTextChanged(ByRef CurrentQuad As System.Windows.Forms.TextBox, ByRef NextQuad As System.Windows.Forms.TextBox)
        If Val(CurrentQuad.Text) > 255 Then
            CurrentQuad.Text = "255"
        End If

        ' Three digits move focus to the next box, so a full octet needs no "." key.
        If CurrentQuad.Text.Length = 3 Then
            NextQuad.Focus()
        ElseIf CurrentQuad.Text.Length = 0 Then
            CurrentQuad.Text = "0"
            CurrentQuad.SelectAll()
        End If

    End Sub

    Private Sub ValidateKeys(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Digits and Backspace pass through; every other key is marked handled so it is not typed.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> Microsoft.VisualBasic.ControlChars.Back Then
                e.Handled = True
                ' Escape reverts to buIP through the property setter and returns the caret to the
                ' first box.
                If e.KeyChar = ChrW(27) Then
                    Me.IPAddress = buIP

                    Quad1.Focus()
                    Quad1.SelectAll()
                End If

                ' Rejected keys also count as an edit here, so even a stray letter can raise
                ' IPChanged.
                If Not bHasChanged Then
                    IPHasChanged()
                End If

            End If
        Else
            If Not bHasChanged Then
                IPHasChanged()
            End If
        End If
    End Sub

    Private Sub ValidateKeys(ByRef NextQuad As System.Windows.Forms.TextBox, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' "." and Enter are consumed here rather than typed, and the next box's text is selected
        ' so it is overwritten.
        If e.KeyChar = "." Or e.KeyChar = Microsoft.VisualBasic.ControlChars.Cr Then
            NextQuad.Focus()
            NextQuad.SelectAll()
            e.Handled = True
        Else
            ValidateKeys(e)
        End If

    End Sub

    Private Sub IPHasChanged()
        bHasChanged = True
        ' The IPAddress setter restores the hostname from buHost only when the backup address is
        ' set again.
        sHost = ""
        RaiseEvent IPChanged()
    End Sub

    Private Sub GoToNextControl()
        Dim nextcontrol As System.Windows.Forms.Control
        ' Only the container's direct children are searched for the next TabIndex; if none
        ' matches, focus goes to the container's first control.
        For Each nextcontrol In Me.Parent.Controls
            If nextcontrol.TabIndex = Me.TabIndex + 1 Then
                nextcontrol.Focus()
                Exit Sub
            End If
        Next
        Me.Parent.Controls(0).Focus()
    End Sub

    Private Sub IPTextBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
