Imports WindowsApplication1

''' <summary>The refusals of the connection dialog and the printer's file list.</summary>
Public Class DialogTests
    <Fact>
    Public Sub Form2_PortNotANumber_AppliesNothingAndStays()
        ' Each StartDefault(1) form here has Ethernet active on port 9100 with the serial port
        ' closed; the assertions below check that none of this moves.
        Dim f = StartDefault(1)
        Dim stayed = False
        ' The answer closes any dialog other than Form2. Button1 is clicked through BeginInvoke so
        ' the click runs inside Form2's own loop, where the number warning can be answered and
        ' Visible read before Close.
        Dim seen = Dialogs(Sub() f.Button1.PerformClick(), Sub(d)
                                                                If TypeOf d IsNot Form2 Then d.Close() : Return
                                                                Dim c As Form2 = d
                                                                c.ComboBox1.SelectedIndex = 1
                                                                c.TextBox2.Text = "x"
                                                                c.BeginInvoke(Sub()
                                                                                  c.Button1.PerformClick()
                                                                                  stayed = c.Visible
                                                                                  c.Close()
                                                                              End Sub)
                                                            End Sub)
        ' Form2 staying open while port 9100 and the closed serial port are unchanged shows that a
        ' rejected port applies nothing.
        Assert.True(stayed)
        Assert.Contains(seen, Function(s) s.Contains(StrNotAVaildNum))
        Assert.True(f.isEthernetConn)
        Assert.Equal(9100, f.AxWinsock1.RemotePort)
        Assert.False(f.SerialPort1.IsOpen)
        f.Close()
    End Sub

    <Fact>
    Public Sub Form3_EmptyLinesDropped_OpenWithNoNameSendsNothing()
        Dim f = StartDefault(1)
        Using p As New PrinterPeer()
            Connect(f, p)
            p.Send(0, 4)
            Dim names = 0, stayed = False
            ' The list message is a 2 followed by the encoded names; the blank line between A and
            ' B is dropped, leaving two items.
            Dialogs(Sub() p.Send(New Byte() {2}.Concat(Gb.GetBytes("A" & vbCrLf & vbCrLf & "B")).ToArray()),
                    Sub(d)
                        Dim c As Form3 = d
                        names = c.ListBox1.Items.Count
                        ' Nothing is selected, so Open must neither close Form3 nor send a
                        ' request; Pump(200) gives any stray send time to arrive.
                        c.Button1.PerformClick()
                        stayed = c.Visible
                        c.Close()
                    End Sub)
            Pump(200)
            Assert.Equal(2, names)
            Assert.True(stayed)
            Assert.Equal(0, p.Count())
            f.Close()
        End Using
    End Sub
End Class
