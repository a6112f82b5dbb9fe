''' <summary>
''' One shared TD_SelMatric for the whole application. Because it is a Structure, a local copy
''' of it is a separate value, so any change must be assigned back to MATRIC to take effect.
''' </summary>
Module CRLibMatric

    '''-----------------------------------------------------------------------------------------------------------------------
    ''' Project	 : Saude
    ''' Class	 : MATRIC 
    ''' 
    '''-----------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Variaveis estruturais 77
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    '''-----------------------------------------------------------------------------------------------------------------------
    Public MATRIC As TD_SelMatric

End Module
