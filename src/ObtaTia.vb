Imports System.Windows.Forms

<ComClass(ObtaTia.ClassId, ObtaTia.InterfaceId, ObtaTia.EventsId)> _
Public Class ObtaTia

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUIDs identify the class to COM clients; changing them breaks existing registrations.
    ''' </summary>
    Public Const ClassId As String = "1B883E97-B2CB-48cf-8B47-87AAA589C289"
    Public Const InterfaceId As String = "FC8C3B3E-1D69-414e-A2FD-6394993C059A"
    Public Const EventsId As String = "EBC6EF56-7DD5-4555-A30A-B3BC0B8E11BF"
#End Region

    ' Variables
    Private mText As String
    ''' <summary>
    ''' Positions are 1-based to match InStr and Mid$.
    ''' </summary>
    Private mTextPointer As Integer = 1
    Private mPrevTextPointer As Integer = 1
    ' 0 = none 1 = SPACE 2 = CR
    Private mPrevSeperator As Integer = 0
    ''' <summary>
    ''' Must be above zero before reading fields, or the pointer stops advancing through plain text.
    ''' </summary>
    Private mTextFieldLength As Integer
    Private mDialogResult As Boolean
    Private mFormTitle As String = "ObtaTia"

#Region " Properties "

    ' The property for the maximum length of a return Text field
    Public Property TextFieldLength() As Integer
        Get
            Return mTextFieldLength
        End Get
        Set(ByVal Value As Integer)
            mTextFieldLength = Value
        End Set
    End Property

    ' The property to Set / Get the Text to be used/returned in the Navision Pad
    Public Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
        End Set
    End Property

    ' Returns True if the textpointer is at the end of the text
    Public ReadOnly Property EOS() As Boolean
        Get
            ' The last field leaves the pointer at Count + 1; a line break or space as the final
            ' character leaves it at Count, on that separator, which also counts as the end.
            If Count < mTextPointer OrElse (Count = mTextPointer AndAlso mPrevSeperator <> 0) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ' The property that returns the current position of the internal text pointer
    Public ReadOnly Property TextPointer() As Integer
        Get
            Return mTextPointer
        End Get
    End Property

    ' The caption of the Navision Pad
    Public Property FormTitle() As String
        Get
            Return mFormTitle
        End Get
        Set(ByVal Value As String)
            mFormTitle = Value
        End Set
    End Property

    ' Returns the length of the Text return value (if known)
    Public ReadOnly Property Count() As Integer
        Get
            Return mText.Length
        End Get
    End Property

    ' Returns True if the user clicks on OK
    Public ReadOnly Property DialogResultOK() As Boolean
        Get
            Return mDialogResult
        End Get
    End Property

#End Region

#Region "Public Functions"

    ' Displays the Navision Pad 
    Public Sub ShowDialog()

        Dim frmFormNavisionPad As frmNavisionPad

        frmFormNavisionPad = New frmNavisionPad(Me)

        frmFormNavisionPad.Text = mFormTitle
        frmFormNavisionPad.ShowDialog()

        ' The buttons' DialogResult settings decide this; closing the window any other way reads
        ' as not OK.
        If frmFormNavisionPad.DialogResult = DialogResult.OK Then
            mDialogResult = True
        Else
            mDialogResult = False
        End If

        frmFormNavisionPad.Dispose()
        frmFormNavisionPad = Nothing

    End Sub

    ' Appends text to the variable
    Public Sub AppendText(ByVal ptext As String)
        mText &= ptext
    End Sub

    ' Resets the internal textpointer 
    Public Sub ResetTextPointer()
        mTextPointer = 1
        mPrevSeperator = 0
    End Sub

    ' GetNextText returns the next text field and the Seperator that seperated it 
    Public Sub GetNextTextField(ByRef ReturnText As String, ByRef ReturnSeperator As Integer)

        ' The pointer stops on the separator, so the returned piece excludes it; the next call
        ' steps past it.
        SetTextPointer(ReturnSeperator)
        ReturnText = Mid$(mText, mPrevTextPointer, mTextPointer - mPrevTextPointer)
    End Sub

#End Region

#Region "Private Functions"

    Private Sub SetTextPointer(ByRef Seperator As Integer)

        Select Case mPrevSeperator
            Case 1 ' SPACE
                mTextPointer += 1
            Case 2 ' CR
                mTextPointer += 1
        End Select

        mPrevTextPointer = mTextPointer

        ' Order matters: a line break within reach wins over a space, and a space only splits when
        ' the rest is longer than the field. Example: "hello world foo" with length 10 gives
        ' "hello" (at the space), then "world foo" (the rest fits).
        If Not SetTextPointerToNextCR() Then
            If (Count - mTextPointer + 1) > TextFieldLength Then
                If Not SetTextPointerToNextSpace() Then
                    SetTextPointerToFieldLength()
                    Seperator = 0
                Else
                    Seperator = 1
                End If
            Else
                SetTextPointerToFieldLength()
                Seperator = 0
            End If
        Else
            Seperator = 2
        End If

        mPrevSeperator = Seperator

    End Sub

    Private Function SetTextPointerToNextCR() As Boolean

        Dim CR As Integer
        ' Only vbLf is searched; with vbCrLf line breaks the vbCr stays at the end of the piece.
        Dim Seperator As Char = vbLf

        CR = InStr(mTextPointer, mText, Seperator)
        If CR <= 0 Then Return False 'There is no line break in the text
        If CR - mTextPointer > mTextFieldLength Then Return False
        mTextPointer = CR
        Return True
    End Function

    Private Function SetTextPointerToNextSpace() As Boolean

        Dim Done As Boolean
        Dim NextSpace As Integer
        Dim LastSpace As Integer

        NextSpace = mTextPointer
        Done = False
        ' Keeps the last space within TextFieldLength of the pointer, so pieces are as long as
        ' allowed.
        Do Until Done
            NextSpace = InStr(NextSpace, mText, " ")
            If NextSpace = 0 Then
                Done = True
            ElseIf NextSpace - mTextPointer > mTextFieldLength Then
                Done = True
            Else
                LastSpace = NextSpace
                NextSpace = NextSpace + 1
            End If
        Loop

        NextSpace = NextSpace - 1

        If LastSpace <= 0 Then Return False
        If LastSpace - mTextPointer > mTextFieldLength Then Return False
        mTextPointer = LastSpace

        Return True

    End Function

    Private Sub SetTextPointerToFieldLength()
        If Count - mPrevTextPointer + 1 > mTextFieldLength Then
            mTextPointer += mTextFieldLength
        Else
            mTextPointer = Count() + 1
        End If

    End Sub

#End Region

End Class
