Imports System.Reflection

Public Class NavigationTests

    <Test>
    Public Sub EachButtonOfTheMainWindowOpensItsPage()
        Dim main As MainForm = OpenMainWindow()
        Assert.That(main.Visible)
        Dim pages As New Dictionary(Of Button, Type) From {
            {main.ButtonUSBShield, GetType(USBShield)}, {main.ButtonUSBScan, GetType(USBScan)},
            {main.ButtonFixSystem, GetType(ToolsSystem)}, {main.ButtonStore, GetType(Store)}, {main.ButtonHome, GetType(Home)}}
        For Each page In pages
            page.Key.PerformClick()
            ' After each click, Panel1 must hold exactly one control, so Single fails if a page is
            ' added while the previous one stays. The button text names the failing case.
            Assert.That(main.Panel1.Controls.Cast(Of Control).Single(), Iz.InstanceOf(page.Value), page.Key.Text)
        Next
    End Sub

    <Test>
    Public Sub AboutLinkShowsTitleProductAndVersion()
        Dim main As MainForm = OpenMainWindow()
        ' OnLinkClicked is protected, so reflection raises LinkClicked on the first link as a real
        ' click would. The About box is then found among the open forms.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.LinkLabel2, {New LinkLabelLinkClickedEventArgs(main.LinkLabel2.Links(0))})
        Dim about As AboutBox1 = Application.OpenForms.OfType(Of AboutBox1).Single()
        Assert.That(about.Text, Iz.EqualTo("About AlteRo"))
        Assert.That(about.LabelProductName.Text, Iz.EqualTo("AlteRo"))
        Assert.That(about.LabelVersion.Text, Iz.EqualTo("Version 1.0"))
        Assert.That(about.LabelCopyright.Text, Iz.EqualTo("Copyright © 2013"))
        about.Close()
    End Sub

    <Test>
    Public Sub ClosingTheMainWindowHidesItInTheTray()
        Dim main As MainForm = OpenMainWindow()
        main.Close()
        ' Close is expected to hide the window rather than dispose it, so the tray menu can show
        ' it again.
        Assert.That(main.Visible, Iz.False)
        Assert.That(main.IsDisposed, Iz.False)
    End Sub
End Class
