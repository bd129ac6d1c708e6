Namespace Org.Mentalis.Multimedia
	''' <summary>
	''' Represents errors when accessing media devices.
	''' </summary>
	Public Class MediaException
		Inherits Exception
		''' --------------------------------------------------------------------------------
		''' <summary>
		''' Creates a new MediaException instance.
		''' </summary>
		''' <param name="Message">A string describing the error that occured.</param>
		''' --------------------------------------------------------------------------------
		Public Sub New(ByVal Message As String)
			MyBase.New( Message )
		End Sub
		''' --------------------------------------------------------------------------------
		''' <summary>
		''' Creates a new MediaException instance.
		''' </summary>
		''' --------------------------------------------------------------------------------
		Public Sub New()
			' Used when no detail is given, so the message is always this fixed text.
			MyBase.New("An error occured while accessing the media file.")
		End Sub

		''' --------------------------------------------------------------------------------
		''' <summary>
		''' Creates a string version of this exception.
		''' </summary>
		''' <returns>A string containing this exceptions message and its callstack.</returns>
		''' --------------------------------------------------------------------------------
		Public Overrides Function ToString() As String
			' StackTrace is Nothing until the exception is thrown, so an instance that was never
			' thrown ends with the message and a trailing space.
			Return "MediaException: " & Message & " " & StackTrace
		End Function
	End Class
End Namespace
