''' <summary>
''' Lists six named states, from Start through group, character and control-word steps to Closed.
''' </summary>
Public Enum RtfWriterState
    Start
    StartGroup
    Character
    ControlWord
    EndGroup
    Closed
End Enum
