' A validation message holds the item it relates to, a code, display text, a severity and the name
' of the method that created it. Each filled constructor reads that name from a new StackTrace.
' Frame 0 is the constructor itself, so frame 1 is its caller, recorded as the caller's
' ReflectedType name, a dot, then the method name.
Imports System.Diagnostics
Imports System.Reflection

Namespace Validation

    Public Class ValidationMessage
        
        Public Property RelatesTo() As String
        
        Public Property Code() As Integer
        
        Public Property DisplayText() As String
        
        Public Property Severity() As ErrorSeverity
        
        Public Property MethodName() As String
        
        ''' <summary>
        ''' Leaves MethodName unset; the other constructors fill it from the stack.
        ''' </summary>
        Public Sub New()
        End Sub


        
        ''' <summary>
        ''' A message without a severity is a failure. MethodName records the caller, as below.
        ''' </summary>
        Public Sub New(ByVal relatesTo As String, ByVal code As Integer, ByVal displayText As String)
            Me.RelatesTo = relatesTo
            Me.Code = code
            Me.DisplayText = displayText
            Me.Severity = ErrorSeverity.Failure
            Dim st As StackTrace = New StackTrace
            MethodName = st.GetFrame(1).GetMethod.ReflectedType.Name & "." & st.GetFrame(1).GetMethod.Name
        End Sub

        ''' <summary>
        ''' The stack walk is repeated here rather than shared. A helper call would add a frame and
        ''' move the caller from frame 1 to frame 2.
        ''' </summary>
        Public Sub New(ByVal relatesTo As String, ByVal code As Integer, ByVal displayText As String, _
                       ByVal Severity As ErrorSeverity)
            
            Me.RelatesTo = relatesTo
            Me.Code = code
            Me.DisplayText = displayText
            Me.Severity = Severity

            
            Dim st As StackTrace = New StackTrace
            MethodName = st.GetFrame(1).GetMethod.ReflectedType.Name & "." & st.GetFrame(1).GetMethod.Name

        End Sub
    End Class

End Namespace
