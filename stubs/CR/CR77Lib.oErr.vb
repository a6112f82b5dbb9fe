' Stand-in for CR77Lib.oErr (maker's common library, error and message object): error dialogs
' (CR_ExibeErros, CR_TrataErros) and numbered messages (CR_Msg), answered as MsgBoxResult numbers.
' oErr is an object (the callers write "With CR77Lib.oErr"); its members are also module-level,
' as the callers that import CR77Lib.oErr call them unqualified. Dialogs go through
' CRStubs.DialogAnswers, so tests can answer them.
Namespace CR77Lib

    ' Kinds, answers and styles the callers pass to or compare with the oErr members.
    Public Enum olErro
        Critico = 1
    End Enum

    ' Passed by its one caller as the message number after an edit mask could not be read.
    Public Enum CR_TpErro
        CR_CRITICA = 33
    End Enum

    Public Enum CR_ERRO_CODIGO
        crErr_DEBUG = 16
    End Enum

    Public Enum CR_ERRO_TIPO
        crTraduzErro = 0
    End Enum

    Public Enum CR_ACAO
        CR_ABORT = 3
        CR_RETRY = 4
        CR_IGNORE = 5
    End Enum

    Public Module oErrGlobal

        Public Const MB_ICONSTOP As Integer = 16
        Public Const crCRITICA As Integer = 16
        ' Message 24 (a required field missing or invalid).
        Public Const MSG0024 As Integer = 24

        Public ReadOnly oErr As New oErrClasse

        Public Function CR_ExibeErros(CodErro As Integer, Descricao As String, Estilo As Integer, Optional Onde As String = "", Optional Tipo As Integer = 0) As Integer
            Return oErr.CR_ExibeErros(CodErro, Descricao, Estilo, Onde, Tipo)
        End Function

        Public Function CR_TrataErros(CodErro As Integer, Descricao As String, Optional Estilo As Integer = 0, Optional Onde As String = "") As Integer
            Return oErr.CR_TrataErros(CodErro, Descricao, Estilo, Onde)
        End Function

        Public Function CR_Msg(CodMsg As Integer, Estilo As Integer, Titulo As String) As Integer
            Return oErr.CR_Msg(CodMsg, Estilo, Titulo)
        End Function

    End Module

    Public Class oErrClasse

        ' The library's numbered messages, as the callers' checks and comments describe them.
        Private Shared ReadOnly mMensagens As New Dictionary(Of Integer, String) From {
            {1, "Existem alterações que não foram gravadas. Deseja gravá-las antes de sair?"},
            {11, "Arquivo não informado ou não encontrado!"},
            {12, "Confirma a exclusão?"},
            {13, "Código não informado ou inválido!"},
            {14, "Denominação não informada!"},
            {15, "Registro já cadastrado!"},
            {16, "Nenhum item selecionado!"},
            {22, "Data inválida!"},
            {23, "O código deve ser numérico e maior que zero!"},
            {24, "Campo obrigatório não informado ou com valor inválido!"},
            {30, "Não foi possível obter a máscara de edição do CNPJ!"},
            {31, "Não foi possível obter a máscara de edição do CEI!"},
            {32, "Não foi possível obter a máscara de edição do CPF!"},
            {33, "Não foi possível obter a máscara de edição!"},
            {34, "Não foi possível obter a máscara de edição do documento de identidade!"},
            {45, "Registro não encontrado!"},
            {128, "Matrícula não encontrada!"},
            {134, "Para preencher este campo, selecione antes uma filial em Nro. Filial!"},
            {152, "Descrição não informada!"},
            {168, "Informe um valor numérico!"},
            {190, "Nenhum colaborador selecionado!"},
            {202, "Operação não permitida durante a inclusão ou a edição!"},
            {216, "Erro de acesso aos dados do relatório!"},
            {217, "Não foi possível emitir o relatório. Tente novamente!"},
            {218, "Arquivo do relatório não encontrado!"},
            {238, "A data inicial é maior que a data final!"},
            {264, "Para preencher este campo, selecione antes CLT ou AUTÔNOMO em Tipo de Pessoa!"},
            {275, "CPF inválido!"},
            {276, "CPF inválido! Deseja continuar assim mesmo?"},
            {277, "PIS/NIS inválido!"},
            {278, "PIS/NIS inválido! Deseja continuar assim mesmo?"},
            {289, "Nenhum registro encontrado!"},
            {313, "Colaborador não informado!"},
            {429, "Informe o argumento da busca!"},
            {449, "Informe o nível hierárquico da lotação!"},
            {450, "Lotação não informada!"},
            {461, "Usuário sem permissão para esta operação!"},
            {466, "Matrícula maior que o valor máximo permitido!"},
            {518, "Não foi possível codificar a senha!"},
            {520, "A senha deve ter de 6 a 10 caracteres!"},
            {535, "Data ou competência inválida!"},
            {577, "Selecione antes uma filial!"},
            {578, "Código não informado!"},
            {601, "Tipo de exame não informado!"},
            {602, "Periodicidade não informada!"},
            {604, "As respostas já gravadas para a ficha atual serão excluídas. Confirma?"},
            {605, "Deseja convocar também os exames complementares da pessoa e da lotação?"},
            {606, "Não há níveis (quebras) de lotação cadastrados!"},
            {608, "Parâmetro da filial não cadastrado!"},
            {611, "Nenhum item encontrado!"},
            {720, "A estrutura da lotação é incompatível com o formato cadastrado!"},
            {734, "Selecione ao menos uma verificação de extintores!"},
            {735, "Selecione ao menos uma verificação de mangueiras!"},
            {816, "Selecione ao menos uma empresa!"},
            {1002, "Conexão com o banco de dados não informada!"},
            {1019, "Erro na tradução do comando SQL!"},
            {1020, "Tipo de banco de dados não informado!"},
            {1021, "Senha inválida! Use de 6 a 10 caracteres, com letras e números."},
            {1024, "A chave do registro não foi buscada antes da gravação!"}
        }

        Friend Shared Function Texto(iCodigo As Integer) As String
            Dim s As String = Nothing
            If mMensagens.TryGetValue(iCodigo, s) Then Return s
            Return "Mensagem " & iCodigo
        End Function

        ' Tipo 1: CodErro is a library message number (text from the catalogue, Descricao adds to
        ' it) and the style is used as given. Tipo 0: a run-time error (number, description,
        ' place); unless the style names buttons it is offered as Abort/Retry/Ignore, which the
        ' callers test for 4 (retry) and 5 (ignore).
        Public Function CR_ExibeErros(CodErro As Integer, Descricao As String, Estilo As Integer, Optional Onde As String = "", Optional Tipo As Integer = 0) As Integer
            Dim sTexto As String
            Dim iEstilo As Integer = Estilo
            If Tipo = 1 Then
                sTexto = Texto(CodErro)
                If Trim(Descricao) <> "" Then sTexto &= vbCrLf & Trim(Descricao)
            Else
                sTexto = "Erro " & CodErro & ": " & Descricao
                If (iEstilo And 7) = 0 Then iEstilo = iEstilo Or MsgBoxStyle.AbortRetryIgnore
            End If
            If Onde <> "" Then sTexto &= vbCrLf & vbCrLf & "Local: " & Onde
            Return CRStubs.DialogAnswers.Mostra(sTexto, iEstilo, "Erro")
        End Function

        ' The error handler of the callers' On Error blocks: Abort (3), Retry (4) or Ignore (5).
        Public Function CR_TrataErros(CodErro As Integer, Descricao As String, Optional Estilo As Integer = 0, Optional Onde As String = "") As Integer
            Dim iIcone As Integer = Estilo And &H70
            If iIcone = 0 Then iIcone = MsgBoxStyle.Critical
            Dim sTexto As String = "Erro " & CodErro & ": " & Descricao
            If Onde <> "" Then sTexto &= vbCrLf & vbCrLf & "Local: " & Onde
            Return CRStubs.DialogAnswers.Mostra(sTexto, MsgBoxStyle.AbortRetryIgnore Or iIcone, "Erro")
        End Function

        Public Function CR_Msg(CodMsg As Integer, Estilo As Integer, Titulo As String) As Integer
            Return CRStubs.DialogAnswers.Mostra(Texto(CodMsg), Estilo, Titulo)
        End Function

    End Class

End Namespace
