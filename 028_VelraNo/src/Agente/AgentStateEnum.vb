' Agent states, from not installed through load and creation failures up to OK as 8.
Namespace Agente
Public Enum AgentStateEnum
    NotInstalled = 0
    NotFound = 1
    LoadError = 2
    TypeNotFound = 3
    InterfaceNotValid = 4
    CreationError = 5
    RuntimeError = 6
    UnknowError = 7
    OK = 8
End Enum
End Namespace
