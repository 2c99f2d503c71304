' Stand-in for the scraper ActiveX control (AxSCEXECLib.AxScExec), which this machine lacks.
' The site it reads is the folder named by the environment variable SCEXEC_SITE, one
' tab-separated file per script: <script>.txt. Exec sends one record per timer tick.
Imports System.ComponentModel
Imports System.IO

Namespace Global.AxSCEXECLib

    Public Class _DScExecEvents_RecvDataEvent
        Public data As String

        Public Sub New(ByVal data As String)
            Me.data = data
        End Sub
    End Class

    Public Class AxScExec
        Inherits Control
        Implements ISupportInitialize

        Public Event RecvData(ByVal sender As Object, ByVal e As _DScExecEvents_RecvDataEvent)

        Public Property OcxState As AxHost.State

        ' Records still to send, "*EXECRET,<code>" last; Nothing while no script runs.
        Private Pending As Queue(Of String)
        Private WithEvents Ticker As New Timer With {.Interval = 10}

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' The site is a local folder, so there is no proxy or service key to use.
        Public Sub SetProxy(ByVal port As Object, ByVal host As String)
        End Sub

        Public Sub SetGUID(ByVal guid As String)
        End Sub

        ''' <summary>
        ''' cmdLine is "script,paramfile,...". Category scripts send each line of the site file as
        ''' it is; shop scripts send the lines of the categories named by the param file's
        ''' "CAT=name,date" lines, their first field replaced by the record number, at most 100 a
        ''' category.
        ''' </summary>
        Public Sub Exec(ByVal cmdLine As String)
            Dim args() As String = cmdLine.Split(","c)
            Dim site As String = Path.Combine(Environment.GetEnvironmentVariable("SCEXEC_SITE") & "", args(0) & ".txt")
            Pending = New Queue(Of String)
            If Not File.Exists(site) Then
                Pending.Enqueue("*EXECRET,-1010")
            ElseIf args(0).EndsWith("_category_list") Then
                For Each line As String In File.ReadAllLines(site)
                    If line <> "" Then Pending.Enqueue(line)
                Next
                Pending.Enqueue("*EXECRET,0")
            Else
                Dim sent As New Dictionary(Of String, Integer)
                For Each line As String In File.ReadAllLines(args(1), System.Text.Encoding.Default)
                    If line.StartsWith("CAT=") Then sent(line.Substring(4).Split(","c)(0)) = 0
                Next
                For Each line As String In File.ReadAllLines(site)
                    Dim fields() As String = line.Split(ControlChars.Tab)
                    If sent.ContainsKey(fields(0)) AndAlso sent(fields(0)) < 100 Then
                        sent(fields(0)) += 1
                        fields(0) = CStr(Pending.Count + 1)
                        Pending.Enqueue(String.Join(ControlChars.Tab, fields))
                    End If
                Next
                Pending.Enqueue("*EXECRET,0")
            End If
            Ticker.Start()
        End Sub

        ''' <summary>
        ''' Ends a running script at once, raising "*EXECRET,0" before it returns; with nothing
        ''' running it does nothing.
        ''' </summary>
        Public Sub [Stop](ByVal arg As String)
            If Pending Is Nothing Then Exit Sub
            Ticker.Stop()
            Pending = Nothing
            RaiseEvent RecvData(Me, New _DScExecEvents_RecvDataEvent("*EXECRET,0"))
        End Sub

        Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
            Dim record As String = Pending.Dequeue()
            If Pending.Count = 0 Then
                Ticker.Stop()
                Pending = Nothing
            End If
            RaiseEvent RecvData(Me, New _DScExecEvents_RecvDataEvent(record))
        End Sub

    End Class

End Namespace
