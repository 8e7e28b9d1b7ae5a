Imports System.Collections.Generic
Imports System.IO

Namespace fendalia.common
''' <summary>
''' Collects named time intervals in memory and writes them as a plain text report to the path given
''' to the constructor.
''' </summary>
Public Class TimeManager

    Private Class TimeProcess

        Public Property StartTimeStamp() As DateTime
            Get
                Return mStartTimeStamp
            End Get
            Set(ByVal value As DateTime)
                mStartTimeStamp = value
            End Set
        End Property
        Private mStartTimeStamp As DateTime

        Public Property StopTimeStamp() As DateTime
            Get
                Return mStopTimeStamp
            End Get
            Set(ByVal value As DateTime)
                mStopTimeStamp = value
            End Set
        End Property
        Private mStopTimeStamp As DateTime

        Public ReadOnly Property TimeSpan() As TimeSpan

            Get

                ' The result is negative when the stop time precedes the start time.
                Return StopTimeStamp.Subtract(StartTimeStamp)

            End Get

        End Property
        Public Description As String

        Public Sub New(ByVal startTime As DateTime, ByVal stopTime As DateTime, ByVal Description As String)

            StartTimeStamp = startTime

            StopTimeStamp = stopTime
            Me.Description = Description

        End Sub

    End Class


    Private LSTTimeStamp As New List(Of TimeProcess)
    Private path As String
    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    Public Sub add(ByVal startTime As DateTime, ByVal stopTime As DateTime, ByVal Description As String)
        LSTTimeStamp.Add(New TimeProcess(startTime, stopTime, Description))
    End Sub

    ''' <summary>
    ''' Each entry is written as the description padded to 40 characters, " --&gt; ", the elapsed
    ''' TimeSpan, then a blank line.
    ''' </summary>
    Public Sub toFile()
        Dim str As String = ""

        For Each time As TimeProcess In LSTTimeStamp

            str &= time.Description.PadRight(40) & " --> " & time.TimeSpan.ToString() & vbNewLine & vbNewLine

            ' Each pass rewrites the whole file with the text gathered so far, so the final file
            ' holds every entry and replaces earlier contents. With an empty list the file is
            ' neither created nor changed.
            File.WriteAllText(path, str)

        Next

    End Sub

End Class
End Namespace
