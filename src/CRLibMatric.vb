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

    ''' <summary>
    ''' Hands MATRIC's choice of employees or candidates, and the working company, to the employee selector and starts
    ''' it. True when the selector is ready; False after an error, which has been shown.
    ''' </summary>
    Public Function CR_fStartMATRIC(ByVal pCRMATR As CRSelMat80.CRMATR) As Boolean
        On Error GoTo Trata_Erro
        With pCRMATR
            .CR_iCodEmpresa = HSIS.CodEmpresa
            .CR_iCandidato = MATRIC.Candidato
            .CR_Inicializa()
        End With
        CR_fStartMATRIC = True
        Exit Function
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "CR_fStartMATRIC")
        CR_fStartMATRIC = False
    End Function

End Module
