Imports CylaTia.Forms.Diagnostics

''' <summary>
''' The library's example program: a window whose buttons open what CylaTia.Forms offers. The
''' optional argument names the service that the activity monitor watches (default SMTP).
''' </summary>
Public Module Example

    ''' <summary>
    ''' Set from the first argument in Main and read when the activity window is built.
    ''' </summary>
    Private ServiceName As String = "SMTP"

    Public Sub Main(ByVal Args() As String)
        If Args.Length > 0 Then ServiceName = Args(0)
        Application.EnableVisualStyles()

        Dim Buttons As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        AddButton(Buttons, "Wizard...", AddressOf ShowWizard)
        AddButton(Buttons, "Input...", AddressOf ShowInput)
        AddButton(Buttons, "Text message...", AddressOf ShowTextMessage)
        AddButton(Buttons, "Exception report...", AddressOf ShowExceptionReport)
        AddButton(Buttons, "Service activity...", AddressOf ShowActivity)

        Dim Menu As New Form With {.Text = "CylaTia.Forms example", .ClientSize = New Size(220, 170)}
        Menu.Controls.Add(Buttons)
        Application.Run(Menu)
    End Sub

    Private Sub AddButton(ByVal Buttons As FlowLayoutPanel, ByVal Text As String, ByVal Action As Action)
        Dim Button As New Button With {.Text = Text, .Width = 200}
        ' The lambda drops the Click event's arguments so a plain Action can be attached.
        AddHandler Button.Click, Sub() Action()
        Buttons.Controls.Add(Button)
    End Sub

    Private Sub ShowWizard()
        Dim NamePage As New NamePage
        ' Pages run in list order; NamePage is also kept in its own variable so its field can be
        ' read after the wizard closes.
        Dim Pages As New List(Of WizardPage)
        Pages.Add(New WizardMessagePage("Welcome", "What this wizard does", "This wizard asks for your name."))
        Pages.Add(NamePage)
        Pages.Add(New WizardMessagePage("Finished", "Nothing more to ask", "Press Finish to close the wizard."))

        Dim Wizard As New Wizard("Example wizard", Pages)
        Wizard.Image = Icons.LoadImage(GetType(Example).Assembly, "splash.png", "CylaTia.Forms.Example")
        ' The greeting appears only when the wizard ends with OK.
        If Wizard.ShowDialog() = DialogResult.OK Then MsgBox("Hello, " & NamePage.NameField.Text)
    End Sub

    Private Sub ShowInput()
        Dim Answer As String = String.Empty
        ' Environment.UserName is the suggested answer; Prompt returns True on OK with the typed
        ' text in Answer, and on Cancel returns False, leaving Answer as it was.
        If InputForm.Prompt("Input", "Your name:", Answer, Environment.UserName) Then
            MsgBox("You typed: " & Answer)
        Else
            MsgBox("Cancelled")
        End If
    End Sub

    Private Sub ShowTextMessage()
        Dim Lines As New List(Of String)
        ' Fifty long lines give more text than the 400 by 200 dialog holds, so there is something
        ' to scroll.
        For Line As Integer = 1 To 50
            Lines.Add("Line " & Line & " of a long read-only text that the dialog shows with scroll bars.")
        Next
        ' Call lets the statement begin with New; the dialog is shown modally and then dropped.
        Call New TextMessageDialog("Text message", String.Join(vbCrLf, Lines), New Size(400, 200)).ShowDialog()
    End Sub

    Private Sub ShowExceptionReport()
        Try
            ' The exception is thrown and caught so the report gets a real stack trace.
            Throw New InvalidOperationException("The example failed on purpose.")
        Catch ex As Exception
            Call New UserControlHostForm(New ExceptionReportControl(ex), "Exception report", MessageBoxButtons.OK).ShowDialog()
        End Try
    End Sub

    Private Sub ShowActivity()
        Dim Grid As New ScrollGrid With {.Dock = DockStyle.Top, .Title = "Connections", .MaxPoints = 60, .MaxValue = 100}
        Dim Monitor As New RealTimeServiceActivityMonitor With {.Dock = DockStyle.Fill, .Protocol = ServiceName}
        Monitor.ServiceName = ServiceName
        Monitor.WindowsServiceID = ServiceName
        Monitor.ManualRefresh = True
        Monitor.Collapsible = True

        Dim Values As New Random
        Dim Feed As New Timer With {.Interval = 500}
        ' Every 500 ms one value is added: one time in ten the upper bound is 400 instead of 80,
        ' so some values, such as 250, go past the grid's MaxValue of 100.
        AddHandler Feed.Tick, Sub() Grid.AddValue(Values.Next(0, If(Values.Next(10) = 0, 400, 80)))

        Dim Window As New Form With {.Text = "Service activity", .ClientSize = New Size(900, 500)}
        Window.Controls.Add(Monitor)
        ' Docking works from the last-added control back, so the grid added after the monitor
        ' takes its top strip first and the monitor fills what remains.
        Window.Controls.Add(Grid)
        ' The timer stops with the window so it does not keep adding to a closed grid.
        AddHandler Window.FormClosed, Sub() Feed.Dispose()
        Feed.Start()
        Window.Show()
    End Sub

    ''' <summary>
    ''' A wizard page of the example's own: it asks for a name and does not let the wizard go on
    ''' without one.
    ''' </summary>
    Private Class NamePage
        Inherits WizardPage

        ''' <summary>
        ''' Friend so ShowWizard can read the name once the wizard returns.
        ''' </summary>
        Friend NameField As New TextBox With {.Location = New Point(10, 30), .Width = 200}

        Public Sub New()
            Size = New Size(240, 70)
            Controls.Add(New Label With {.Text = "Your name:", .Location = New Point(10, 8), .AutoSize = True})
            Controls.Add(NameField)
        End Sub

        Public Overrides ReadOnly Property Title() As String
            Get
                Return "Your name"
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return "The wizard goes on once a name is typed."
            End Get
        End Property

        Protected Overrides Function ValidatePage() As Boolean
            ' Trimming first means a name of only spaces, such as three blanks trimmed to length
            ' 0, is refused with feedback on the field and the wizard stays on the page.
            If NameField.Text.Trim.Length > 0 Then Return True
            ProvideErrorFeedback(NameField, "Please type a name.")
            Return False
        End Function
    End Class

End Module
