''' <summary>
''' Wraps a Sub taking one untyped Object argument, usable only within this assembly.
''' </summary>
Friend Delegate Sub FunctionCall(param As Object)
