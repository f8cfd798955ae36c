' Exposes the database combo box and the instance-name editor as string properties. Databases must
' fill the list before DefaultDatabase is set, because selection only finds existing items.
Partial Public Class sql20030SetupConnection
    Inherits SmartIBankSQLClientSocket.smartScreenBase

    Private WithEvents cbDatabase As System.Windows.Forms.ComboBox

    Public Property Database() As String
        Get
            Return Me.cbDatabase.Text
        End Get
        Set(ByVal value As String)
            Me.cbDatabase.Text = value
        End Set
    End Property

    Public WriteOnly Property Databases() As String()
        Set(ByVal value As String())
            Me.cbDatabase.Items.Clear()
            Me.cbDatabase.Items.AddRange(value)
        End Set
    End Property

    Public WriteOnly Property DefaultDatabase() As String
        Set(ByVal value As String)
            ' An empty value keeps the current selection. A name not in the list makes IndexOf
            ' return -1, which clears the selection.
            If value <> "" Then Me.cbDatabase.SelectedIndex = Me.cbDatabase.Items.IndexOf(value)
        End Set
    End Property

    Public ReadOnly Property DatabaseInstanceName As String
        Get
            ' A null edit value returns an empty string instead of failing on ToString.
            If Me.txtSQLServerInstanceName.EditValue IsNot Nothing Then
                Return Me.txtSQLServerInstanceName.EditValue.ToString
            Else
                Return String.Empty
            End If
        End Get
    End Property

End Class
