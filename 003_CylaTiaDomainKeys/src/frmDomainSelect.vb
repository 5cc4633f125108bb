' Lets the user pick the mail domain to configure DomainKeys for, using two lists. On load it
' fills the postoffice list with a leading "*" entry followed by every enumerated postoffice,
' including suspended ones, and fills the domain list with all their domains. Changing the
' postoffice selection refills the domain list through the same helper, and "*" walks every real
' postoffice. Okay stores the chosen domain in frmDKSetup.g_currentDomain and closes with an OK
' result. Without a selection it only shows a message.
Imports CylaTia.Administration

Public Class frmDomainSelect
    Const AllDomainsSymbol As String = "*"

    Private Sub lstPostoffice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPostoffice.SelectedIndexChanged
        Dim i As Integer

        lstDomains.Items.Clear()

        If lstPostoffice.SelectedItem = AllDomainsSymbol Then
            ' Index 0 is the "*" entry added on load, so the loop starts at 1 to cover only real
            ' postoffice names.
            For i = 1 To lstPostoffice.Items.Count - 1
                AddPostofficeDomainsToList(lstDomains, lstPostoffice.Items(i))
            Next

        Else
            AddPostofficeDomainsToList(lstDomains, lstPostoffice.SelectedItem)
        End If

        If lstDomains.Items.Count > 0 Then
            lstDomains.SelectedIndex = 0
        End If

    End Sub

    Private Sub frmDomainSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oPostoffice As New Postoffice
        Dim lngResult As Integer

        'Initialise
        lstPostoffice.Items.Clear()
        lstDomains.Items.Clear()

        lstPostoffice.Items.Add(AllDomainsSymbol)

        ' Enumerate postoffices (to do domains or mbx's)
        'include negative postoffices (suspended)
        oPostoffice.Account = ""
        oPostoffice.Host = ""
        oPostoffice.Name = ""
        oPostoffice.Status = -1

        lngResult = oPostoffice.FindFirstPostoffice()

        ' FindFirstPostoffice and FindNextPostoffice return 1 while a postoffice is found, and any
        ' other value ends the loop.
        While (lngResult = 1)
            lstPostoffice.Items.Add(oPostoffice.Name)

            AddPostofficeDomainsToList(lstDomains, oPostoffice.Name)

            ' The search fields are reset before each FindNextPostoffice, as before
            ' FindFirstPostoffice, because the previous match wrote its values into them.
            oPostoffice.Account = ""
            oPostoffice.Host = ""
            oPostoffice.Name = ""
            oPostoffice.Status = -1
            lngResult = oPostoffice.FindNextPostoffice()
        End While

        ' Selecting the "*" entry raises SelectedIndexChanged, which clears lstDomains and refills
        ' it with the same domains.
        lstPostoffice.SelectedIndex = 0

        If (lstDomains.Items.Count > 0) Then
            lstDomains.SelectedIndex = 0
        End If
    End Sub

    Private Sub AddPostofficeDomainsToList(ByRef list As ComboBox, ByVal postoffice As String)
        Dim oDomain As New Domain
        Dim lngResult As Integer

        'include negative domains (suspended)
        oDomain.AccountName = postoffice
        oDomain.Host = ""
        oDomain.DomainName = ""
        oDomain.AliasName = ""
        oDomain.Status = -1
        oDomain.DomainRedirectionStatus = -1
        oDomain.DomainRedirectionHosts = ""

        lngResult = oDomain.FindFirstDomain()

        While (lngResult = 1)
            list.Items.Add(oDomain.DomainName)

            oDomain.AccountName = postoffice
            oDomain.Host = ""
            oDomain.DomainName = ""
            oDomain.AliasName = ""
            oDomain.Status = -1
            oDomain.DomainRedirectionStatus = -1
            oDomain.DomainRedirectionHosts = ""

            lngResult = oDomain.FindNextDomain()
        End While
    End Sub

    Private Sub cmdOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOkay.Click

        If Not lstDomains.SelectedItem = Nothing Then
            'all ok
            frmDKSetup.g_currentDomain = lstDomains.SelectedItem
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Return
        End If

        MsgBox("Please select the domain for which you wish to configure DomainKeys")

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdGlobalSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSystemSettings.ShowDialog()
    End Sub
End Class
