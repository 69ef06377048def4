''' <summary>
''' The HTTP verb used in the request.
''' </summary>
Public Enum HttpVerb
    ''' <summary>
    ''' The member name is _GET. Members take the values 0 to 3 in declaration order.
    ''' </summary>
    [_GET]
    POST
    PUT
    DELETE
End Enum
