' Holds one lazily created Log for the library and offers shared entry points that prefix the
' caller's class and method before handing the text to Log.log. Info, Warn and LogEncryptedError
' run the text through Utils.EncryptString and prepend ConstantsEnbde.__Encrypt. LogException
' writes the exception text in plain form. The first call to any of them creates the Log, which
' checks the file size and writes its header lines.
Imports System.Reflection

Namespace MessagePro
Public Class Logger

#Region "Properties"
    Private Shared _logger As Log = Nothing

    Friend Shared ReadOnly Property Instance() As Log
        Get
            ' The Log is built on first access from Config.CommUtilitiesLogFile and
            ' Application.ProductVersion. Later accesses reuse it, so the file name is fixed for
            ' the life of the process.
            If _logger Is Nothing Then
                _logger = New Log(Config.CommUtilitiesLogFile, Application.ProductVersion)
            End If
            Return _logger
        End Get
    End Property
#End Region

#Region "Method error"
    ' ****************************************************************
    ' * Method error
    ' ****************************************************************
    Friend Shared Sub LogException(ByVal ex As Exception)
        Dim strClass As String = String.Empty
        Dim strFunc As String = String.Empty

        Try
            ' The prefix has to be built here because Log.log adds none. Frame 1 is the method
            ' that called LogException, not Logger itself.
            Dim st As New System.Diagnostics.StackTrace()
            Dim sf() As StackFrame = st.GetFrames()
            Dim mb = TryCast(sf(1).GetMethod(), MethodInfo)
            If mb IsNot Nothing Then
                strFunc = mb.Name
                strClass = mb.DeclaringType.Name
            End If
        Catch ex2 As Exception
        End Try

        Dim s As String = ex.ToString()
        If Not String.IsNullOrEmpty(strClass) AndAlso Not String.IsNullOrEmpty(strFunc) Then
            s = String.Format("{0}.{1}(): {2}", strClass, strFunc, ex.ToString())
        End If

        ' enumLogType.ERRO becomes the level text "ERRO" in the file, unlike the "ERROR" written
        ' by Log.Error.
        Instance.log(enumLogType.ERRO, s)
    End Sub

    Friend Shared Sub LogEncryptedError(ByVal content As String)
        Dim strClass As String = String.Empty
        Dim strFunc As String = String.Empty

        Try
            Dim st As New System.Diagnostics.StackTrace()
            Dim sf() As StackFrame = st.GetFrames()
            Dim mb = TryCast(sf(1).GetMethod(), MethodInfo)
            If mb IsNot Nothing Then
                strFunc = mb.Name
                strClass = mb.DeclaringType.Name
            End If
        Catch ex As Exception
        End Try

        If Not String.IsNullOrEmpty(strClass) AndAlso Not String.IsNullOrEmpty(strFunc) Then
            content = String.Format("{0}.{1}(): {2}", strClass, strFunc, content)
        End If

        ' The class and method prefix is added before encryption, so it ends up inside the
        ' encrypted text together with the content.
        content = ConstantsEnbde.__Encrypt + CommonUtility.Utils.EncryptString(content, "")
        Instance.log(enumLogType.ERRO, content)
    End Sub
#End Region

#Region "Method info"
    ' ****************************************************************
    ' * Method info
    ' ****************************************************************
    Public Shared Sub Info(ByVal content As String)
        Dim strClass As String = String.Empty
        Dim strFunc As String = String.Empty

        Try
            Dim st As New System.Diagnostics.StackTrace()
            Dim sf() As StackFrame = st.GetFrames()
            Dim mb = TryCast(sf(1).GetMethod(), MethodInfo)
            If mb IsNot Nothing Then
                strFunc = mb.Name
                strClass = mb.DeclaringType.Name
            End If
        Catch ex As Exception
        End Try

        Dim s As String = content
        If Not String.IsNullOrEmpty(strClass) AndAlso Not String.IsNullOrEmpty(strFunc) Then
            s = String.Format("{0}.{1}(): {2}", strClass, strFunc, content)
        End If

        ' Info and Warn follow the same order: prefix, then encrypt, then prepend the marker. As a
        ' result their lines start with the marker, while LogException lines do not.
        s = ConstantsEnbde.__Encrypt + CommonUtility.Utils.EncryptString(s, "")
        Instance.log(enumLogType.INFO, s)
    End Sub

#End Region

#Region "Method warnning"

    ' ****************************************************************
    ' * Method warnning
    ' ****************************************************************
    Public Shared Sub Warn(ByVal content As String)
        Dim strClass As String = String.Empty
        Dim strFunc As String = String.Empty

        Try
            Dim st As New System.Diagnostics.StackTrace()
            Dim sf() As StackFrame = st.GetFrames()
            Dim mb = TryCast(sf(1).GetMethod(), MethodInfo)
            If mb IsNot Nothing Then
                strFunc = mb.Name
                strClass = mb.DeclaringType.Name
            End If
        Catch ex As Exception
        End Try

        Dim s As String = content
        If Not String.IsNullOrEmpty(strClass) AndAlso Not String.IsNullOrEmpty(strFunc) Then
            s = String.Format("{0}.{1}(): {2}", strClass, strFunc, content)
        End If

        s = ConstantsEnbde.__Encrypt + CommonUtility.Utils.EncryptString(s, "")
        ' enumLogType.WARN gives the same "WARN" level text that Log.Warn writes, although this
        ' path bypasses Log.Warn and its own stack walk.
        Instance.log(enumLogType.WARN, s)
    End Sub

#End Region
End Class
End Namespace
