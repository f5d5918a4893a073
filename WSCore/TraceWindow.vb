''' <summary>
''' Layout lives in the designer partial: one RichTextBox docked to fill the form.
''' </summary>
Friend Class TraceWindow

End Class
