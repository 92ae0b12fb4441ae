Imports System.Net.NetworkInformation

Public Class Form4

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The same addresses that Form1_Load checks: every adapter with a non-empty address.
        ComboBox1.Items.Clear()
        For Each adaptador As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
            If adaptador.GetPhysicalAddress.ToString <> "" Then
                ComboBox1.Items.Add(adaptador.GetPhysicalAddress.ToString)
            End If
        Next
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
