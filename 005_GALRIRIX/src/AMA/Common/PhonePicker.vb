' Presents phone code, phone, fax, cell and email text boxes as string properties that trim
' surrounding spaces on read and cut overlong input to a fixed length on write. Any edit in any
' box is passed on to listeners as a single ContentChanged event, and SetReadonly locks or unlocks
' all five boxes together.
Namespace AMA.Common
Public Class PhonePicker

    Public Event ContentChanged As EventHandler

    Property PhoneCode As String
        Get
            Return txtPhoneCode.Text.Trim()
        End Get
        Set(value As String)
            ' Input is cut to 10 characters before any trimming, so "  12345678901" is stored as "
            ' 12345678" and read back as "12345678".
            If value.Length > 10 Then
                txtPhoneCode.Text = value.Substring(0, 10)
            Else
                txtPhoneCode.Text = value
            End If
        End Set
    End Property

    Property Phone As String
        Get
            Return txtPhone.Text.Trim()
        End Get
        Set(value As String)
            If value.Length > 255 Then
                txtPhone.Text = value.Substring(0, 255)
            Else
                txtPhone.Text = value
            End If
        End Set
    End Property

    Property Fax As String
        Get
            Return txtFax.Text.Trim()
        End Get
        Set(value As String)
            If value.Length > 25 Then
                txtFax.Text = value.Substring(0, 25)
            Else
                txtFax.Text = value
            End If
        End Set
    End Property

    Property CellPhone As String
        Get
            Return txtCell.Text.Trim()
        End Get
        Set(value As String)
            If value.Length > 25 Then
                txtCell.Text = value.Substring(0, 25)
            Else
                txtCell.Text = value
            End If
        End Set
    End Property

    Property Email As String
        Get
            Return txtEmail.Text.Trim
        End Get
        Set(value As String)
            If value.Length > 100 Then
                txtEmail.Text = value.Substring(0, 100)
            Else
                txtEmail.Text = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Assigning one of the properties writes the box's Text, so it can raise ContentChanged
    ''' through this handler as well as user typing.
    ''' </summary>
    Private Sub NotifyChange(sender As Object, e As EventArgs) Handles txtPhoneCode.TextChanged, txtPhone.TextChanged, _
    txtFax.TextChanged, txtCell.TextChanged, txtEmail.TextChanged
        RaiseEvent ContentChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Applies one flag to every box so they never get out of step.
    ''' </summary>
    Public Sub SetReadonly(readonlyVal As Boolean)
        txtCell.ReadOnly = readonlyVal
        txtEmail.ReadOnly = readonlyVal
        txtFax.ReadOnly = readonlyVal
        txtPhone.ReadOnly = readonlyVal
        txtPhoneCode.ReadOnly = readonlyVal
    End Sub
End Class
End Namespace
