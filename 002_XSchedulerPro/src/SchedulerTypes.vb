''' <summary>
''' Two scheduler kinds: Appointment has value 0 and Resource has value 1; no other values are
''' defined.
''' </summary>
Public Enum SchedulerTypes

    Appointment = 0
    Resource = 1

End Enum
