' Classifies the machine's own addresses each time TickAction runs and reports them through
' events. IPCacu inherits ThreadTimer and overrides TickAction to call GetLocalIP. That method
' first reports network availability, then resolves the host name, sorts each IPv4 address into
' private or public by its leading octets, and ends with one IsPublicIPUsable event. The two rule
' flags set through SetRuleGPRS and SetRuleInNet are read on every pass, so a change affects the
' next classification.
Imports System.Net.Sockets
Imports System.Net
Imports System.Runtime.InteropServices

Public Class IPCacu

    Inherits ThreadTimer

    ''' <summary>
    ''' When True, 10.x.x.x addresses are reported as public instead of private.
    ''' </summary>
    Dim mRuleGPRS As Boolean
    ''' <summary>
    ''' When True, the octet rules are skipped: only the first address found is reported, always as
    ''' public, and no private event is raised.
    ''' </summary>
    Dim mRuleInNet As Boolean

    Public Event PrivateIPEvent(ByVal IP As String)
    Public Event PublicIPEvent(ByVal IP As String)
    Public Event IsPublicIPUsable(ByVal IsUsable As Boolean)
    ''' <summary>
    ''' Raised first on each pass; despite its name, the argument is True when the network is
    ''' available.
    ''' </summary>
    Public Event NetWorkUnAvaliable(ByVal IsAvaliable As Boolean)

    <StructLayout(LayoutKind.Explicit)> _
    Private Structure IP
        <FieldOffset(0)> _
        Public IPVal As Long
        <FieldOffset(0)> _
        Public IP1 As Byte
        <FieldOffset(1)> _
        Public IP2 As Byte
        <FieldOffset(2)> _
        Public IP3 As Byte
        <FieldOffset(3)> _
        Public IP4 As Byte
    End Structure

    Private Const PRIVATEIPAMIN As Integer = 10
    Private Const PRIVATEIPAMAX As Long = 4294967050

    Protected Overrides Sub TickAction()
        GetLocalIP()
    End Sub

    Private Sub GetLocalIP()
        ' BIP is declared once outside the loop, so for a non-IPv4 address it keeps the previous
        ' address's bytes; such an address leaves mStradr empty, so those bytes are not read.
        Dim BIP As IP
        Dim IPTest As IPHostEntry
        Dim IsNetAvailable As Boolean = My.Computer.Network.IsAvailable
        Dim IsPubIPUsable As Boolean

        ' Raised before the check so listeners also hear of a lost network; when the network is
        ' unavailable the method returns without raising IsPublicIPUsable.
        RaiseEvent NetWorkUnAvaliable(IsNetAvailable)
        If IsNetAvailable = False Then
            Return
        End If
        ' Starts True and is cleared whenever an address is reported public, so a final False
        ' means at least one public address was seen.
        IsPubIPUsable = True
        IPTest = Dns.GetHostEntry(Dns.GetHostName())
        For Each theAddress As IPAddress In IPTest.AddressList
            Dim mIPb() As Byte
            Dim m As Integer
            Dim mStradr As String
            Dim mStrbox As String

            mStrbox = ""

            mStradr = ""

            mIPb = theAddress.GetAddressBytes()
            ' Only 4-byte addresses are parsed; IPv6 addresses leave mStrbox and mStradr empty.
            If mIPb.Length = 4 Then
                BIP.IP1 = mIPb(0)
                BIP.IP2 = mIPb(1)
                BIP.IP3 = mIPb(2)
                BIP.IP4 = mIPb(3)
                m = 0
                For Each mbite As Byte In mIPb
                    If m <> mIPb.Length - 1 Then
                        mStrbox = mStrbox & mbite.ToString & "."
                    Else
                        mStrbox = mStrbox & mbite.ToString
                    End If
                    m = m + 1
                Next
                mStradr = mIPb(0).ToString
            End If
            If mRuleInNet = False Then
                ' Chooses on the first octet as text: 10, 172.16 to 172.31, 192.168, 169.254 and
                ' 127 count as private; an empty octet (non-IPv4) raises nothing; anything else is
                ' public.
                Select Case mStradr
                    Case "10"
                        If mRuleGPRS = False Then
                            If BIP.IPVal >= 10 And BIP.IPVal <= PRIVATEIPAMAX Then
                                RaiseEvent PrivateIPEvent(mStrbox)
                            Else
                                IsPubIPUsable = False
                                RaiseEvent PublicIPEvent(mStrbox)
                            End If
                        Else
                            IsPubIPUsable = False
                            RaiseEvent PublicIPEvent(mStrbox)
                        End If
                    Case "172"
                        If BIP.IP2 >= 16 And BIP.IP2 <= 31 Then
                            RaiseEvent PrivateIPEvent(mStrbox)
                        Else
                            IsPubIPUsable = False
                            RaiseEvent PublicIPEvent(mStrbox)
                        End If
                    Case "192"
                        If BIP.IP2 = 168 Then
                            RaiseEvent PrivateIPEvent(mStrbox)
                        Else
                            IsPubIPUsable = False
                            RaiseEvent PublicIPEvent(mStrbox)
                        End If
                    Case "169"
                        If BIP.IP2 = 254 Then
                            RaiseEvent PrivateIPEvent(mStrbox)
                        Else
                            IsPubIPUsable = False
                            RaiseEvent PublicIPEvent(mStrbox)
                        End If
                    Case "127"
                        RaiseEvent PrivateIPEvent(mStrbox)
                    Case ""
                    Case Else
                        IsPubIPUsable = False
                        RaiseEvent PublicIPEvent(mStrbox)
                End Select
            Else
                ' Only the first address in AddressList is reported, because the flag is cleared
                ' after it; if that address is not IPv4 it is reported as an empty string.
                If IsPubIPUsable = True Then
                    IsPubIPUsable = False
                    RaiseEvent PublicIPEvent(mStrbox)
                End If
            End If
        Next
        ' The flag is inverted here: the event carries True when a public address was found, and
        ' False when every address was private or skipped.
        If IsPubIPUsable = False Then
            RaiseEvent IsPublicIPUsable(True)
        Else
            RaiseEvent IsPublicIPUsable(False)
        End If
    End Sub

    ''' <summary>
    ''' Always returns True; the new rule applies from the next GetLocalIP pass.
    ''' </summary>
    Public Function SetRuleGPRS(ByVal IsEnable As Boolean) As Boolean
        mRuleGPRS = IsEnable
        SetRuleGPRS = True
    End Function

    Public Function SetRuleInNet(ByVal IsEnable As Boolean) As Boolean
        mRuleInNet = IsEnable
        SetRuleInNet = True
    End Function
End Class
