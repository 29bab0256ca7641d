Namespace HCC.ExceptionHandling
  ''' <summary>
  ''' What the crash dialog shows of an exception: the program, its version, the system, the time
  ''' and the exception with its inner exceptions and stack traces.
  ''' </summary>
  Public Class ExceptionInfo
    Public ReadOnly Exception As Exception
    Public ReadOnly Time As DateTime = DateTime.Now

    Public Sub New(ByVal ex As Exception)
      Exception = ex
    End Sub

    ''' <summary>
    ''' One line of the message, e.g. "InvalidOperationException: Sequence contains no elements".
    ''' </summary>
    Public ReadOnly Property Message() As String
      Get
        Return Exception.GetType.Name & ": " & Exception.Message
      End Get
    End Property

    Public ReadOnly Property Details() As String
      Get
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine(Application.ProductName & " " & [Global].Version)
        sb.AppendLine(Environment.OSVersion.ToString & ", CLR " & Environment.Version.ToString)
        sb.AppendLine(Time.ToString("yyyy-MM-dd HH:mm:ss"))
        Dim ex As Exception = Exception
        Do While ex IsNot Nothing
          sb.AppendLine()
          sb.AppendLine(ex.GetType.FullName & ": " & ex.Message)
          sb.AppendLine(ex.StackTrace)
          ex = ex.InnerException
        Loop
        Return sb.ToString
      End Get
    End Property
  End Class
End Namespace
