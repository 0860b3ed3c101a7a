' Stand-in for the stage controllers' USB driver libraries sigma_usb_shot_1221 (SHOT-series controllers)
' and sigma_usb_hit_1221 (HIT-series controllers), whose USBClass GARVONO drives a stage
' controller on USB through. It is a stand-in: there is no USB controller here. The controller with
' ID n is found when the environment variable GARVONO_USB_n holds a TCP port: its command strings
' then go to and come from 127.0.0.1 at that port (LoopbackLine.vb), lines ending in Delimiter.
' Without it no controller with that ID is found, and SGIOOpen fails.

Imports System.Windows.Forms

Namespace sigma_usb_shot_1221

    Public Class USBClass
        Private d_ID As Integer
        Private d_TimeOut As Integer = 10
        Private d_Delimiter As String = vbCrLf
        Private IO_d_Open_State As Boolean
        Private IO_d_Read_Stop As Boolean
        Private IO_d_Read_DoEvents As Boolean = True
        Private Line As LoopbackLine
        ' What came after the last delimiter read, kept for the next SGIORead.
        Private RecvBuffer As String = ""

        Public Msg_Show As Boolean = True

        Public Property ID() As Integer
            Get
                Return d_ID
            End Get
            Set(ByVal Value As Integer)
                d_ID = Value
            End Set
        End Property

        ''' <summary>
        ''' The SGIORead timeout in seconds; 0 waits without limit.
        ''' </summary>
        Public Property TimeOut() As Integer
            Get
                Return d_TimeOut
            End Get
            Set(ByVal Value As Integer)
                d_TimeOut = Value
            End Set
        End Property

        Public Property Delimiter() As String
            Get
                Return d_Delimiter
            End Get
            Set(ByVal Value As String)
                d_Delimiter = Value
            End Set
        End Property

        Public ReadOnly Property IO_Open_State() As Boolean
            Get
                Return IO_d_Open_State
            End Get
        End Property

        Public Property IO_Read_Stop() As Boolean
            Get
                Return IO_d_Read_Stop
            End Get
            Set(ByVal Value As Boolean)
                IO_d_Read_Stop = Value
            End Set
        End Property

        Public Property IO_Read_DoEvents() As Boolean
            Get
                Return IO_d_Read_DoEvents
            End Get
            Set(ByVal Value As Boolean)
                IO_d_Read_DoEvents = Value
            End Set
        End Property

        ''' <summary>
        ''' Starts the driver. hWnd is the window the driver would post its notices to; here there
        ''' are none, and the driver is always there.
        ''' </summary>
        Public Function Driver_Connect(ByVal hWnd As Integer) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Opens the controller with this ID. An open controller stays open and gives True.
        ''' </summary>
        Public Function SGIOOpen() As Boolean
            If IO_d_Open_State Then Return True
            Line = LoopbackLine.Open("GARVONO_USB_" & d_ID)
            If Line Is Nothing Then
                If Msg_Show Then
                    MessageBox.Show("No USB controller with ID " & d_ID & " was found.", "USB", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End If
            RecvBuffer = ""
            IO_d_Open_State = True
            Return True
        End Function

        Public Function SGIOClose() As Boolean
            If Line IsNot Nothing Then Line.Close()
            Line = Nothing
            IO_d_Open_State = False
            Return True
        End Function

        Public Function SGIOWrite(ByVal Wcmd As Object, Optional ByVal AddDelimiter As Boolean = True) As Boolean
            Try
                If AddDelimiter Then Wcmd = Wcmd & d_Delimiter
                Line.Send(Wcmd)
                Return True
            Catch ex As Exception
                If Msg_Show Then
                    MessageBox.Show("Error occurred in SGIOWrite(USB).", "USB", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Puts the reply up to and including the first Delimiter into Rcmd. It waits up to
        ''' TimeOut seconds (False on timeout, with the partial reply in Rcmd; with no Delimiter a
        ''' partial reply counts as success), and gives False when IO_Read_Stop is set. With
        ''' NoWait it returns at once: True, with "" while no whole reply has come.
        ''' </summary>
        Public Function SGIORead(ByRef Rcmd As Object, Optional ByVal NoWait As Boolean = False) As Boolean
            Dim started As Date = Date.UtcNow
            Dim loc As Integer
            Try
                Do
                    RecvBuffer &= Line.Receive(1000)
                    If d_Delimiter <> "" Then
                        loc = RecvBuffer.IndexOf(d_Delimiter, StringComparison.Ordinal)
                        If loc >= 0 Then
                            Rcmd = RecvBuffer.Substring(0, loc + d_Delimiter.Length)
                            RecvBuffer = RecvBuffer.Substring(loc + d_Delimiter.Length)
                            Return Not IO_d_Read_Stop
                        End If
                    End If
                    If NoWait Then
                        Rcmd = ""
                        If d_Delimiter = "" Then
                            Rcmd = RecvBuffer
                            RecvBuffer = ""
                        End If
                        Return True
                    End If
                    If IO_d_Read_Stop Then Return False
                    If d_TimeOut <> 0 And (Date.UtcNow - started).TotalSeconds >= d_TimeOut Then
                        If Msg_Show Then
                            MessageBox.Show("Communication timed out in SGIORead(USB).", "USB", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Rcmd = RecvBuffer
                        RecvBuffer = ""
                        Return d_Delimiter = "" And Rcmd <> ""
                    End If
                    If IO_d_Read_DoEvents Then Application.DoEvents()
                Loop
            Catch ex As Exception
                If Msg_Show Then
                    MessageBox.Show("Error occurred in SGIORead(USB).", "USB", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Ends the driver's listening for a reply on channel index (the controller's ID - 1).
        ''' True while that controller is open.
        ''' </summary>
        Public Function SG_USBStopListen(ByVal index As Integer) As Boolean
            Return IO_d_Open_State And index = d_ID - 1
        End Function
    End Class
End Namespace

Namespace sigma_usb_hit_1221

    ' The HIT driver's USBClass speaks to its controllers the same way here.
    Public Class USBClass
        Inherits sigma_usb_shot_1221.USBClass
    End Class
End Namespace
