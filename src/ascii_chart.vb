Public Class ascii_chart
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.TabIndex = 0
        '
        'ascii_chart
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(200, 400)
        Me.Controls.Add(Me.ListBox1)
        Me.Name = "ascii_chart"
        Me.Text = "Ascii Chart"
        Me.ResumeLayout(False)

    End Sub

    ' Each code with its character, for the [nn] of the output string; codes with no printable
    ' character show their names.
    Private Sub ascii_chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim names() As String = Split("NUL SOH STX ETX EOT ENQ ACK BEL BS HT LF VT FF CR SO SI DLE DC1 DC2 DC3 DC4 NAK SYN ETB CAN EM SUB ESC FS GS RS US SP")
        Dim i As Integer
        For i = 0 To 127
            If i < 33 Then
                ListBox1.Items.Add(i & " = " & names(i))
            Else
                ListBox1.Items.Add(i & " = " & IIf(i = 127, "DEL", Chr(i)))
            End If
        Next i
    End Sub
End Class
