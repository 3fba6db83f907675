Namespace PICProg4U
''' <summary>Flags shared between Main and the programming routines.</summary>
Public Module MainH
    ''' <summary>When set, the test memory range is TestMem and its view is refreshed.</summary>
    Public ViewTestMemory As Boolean
End Module
End Namespace
