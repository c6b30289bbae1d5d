Imports System.Diagnostics


Public Class frmAbout

    ''' <summary>
    ''' Stores each label's target URL as the LinkData of a new link that starts at 0 with length 0.
    ''' The click handlers below read that URL back from e.Link.
    ''' </summary>
    Private Sub frmAbout_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        lljoepe.Links.Add(0, 0, "http://author.example")
        llvelsatro.Links.Add(0, 0, "http://www.software.example")
        llPayPalDonate.Links.Add(0, 0, "https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
        llDonateCoin.Links.Add(0, 0, "https://coinbase.com/checkouts/YOUR_CHECKOUT_ID")

    End Sub

    ''' <summary>
    ''' Marks the link visited so the label draws it in its visited color, then starts the URL
    ''' stored at load.
    ''' </summary>
    Private Sub lljoepe_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lljoepe.LinkClicked
        'Clicks Link
        e.Link.Visited = True
        ' LinkData is typed Object, so this assignment relies on implicit conversion to String.
        Dim url As String = e.Link.LinkData
        System.Diagnostics.Process.Start(url)
    End Sub

    Private Sub llvelsatro_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llvelsatro.LinkClicked
        'Clicks Link
        e.Link.Visited = True
        Dim url As String = e.Link.LinkData
        System.Diagnostics.Process.Start(url)
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Follows the same steps as the other link handlers, reading the URL set for this label in
    ''' frmAbout_Load.
    ''' </summary>
    Private Sub llPayPalDonate_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llPayPalDonate.LinkClicked
        'Clicks Link
        e.Link.Visited = True
        Dim url As String = e.Link.LinkData
        System.Diagnostics.Process.Start(url)
    End Sub

    Private Sub llDonateCoin_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llDonateCoin.LinkClicked
        'Clicks Link
        e.Link.Visited = True
        Dim url As String = e.Link.LinkData
        System.Diagnostics.Process.Start(url)
    End Sub
End Class
