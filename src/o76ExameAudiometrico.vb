Imports ADODB
''' <summary>
''' One record of SAU_EXAME_AUDIOMETRICO keyed by person, exam code and date, plus its 20 print rows
''' in SAU_EXAME_AUDIO_IMPRESSAO. Results are reported through Retorno, and errors are shown through
''' CR77Lib.oErr.
''' </summary>
Friend Class o76ExameAudiometrico
    Implements IDisposable

    Const ctObj = "o76ExameAudiometrico"

    ''' <summary>
    ''' Set by BuscaChave and read by Salva. mBuscaChave says a lookup ran; mChaveExiste says
    ''' whether the key was found.
    ''' </summary>
    Dim mChaveExiste As Boolean = False
    Dim mBuscaChave As Boolean = False
    ''' <summary>
    ''' The one connection this class runs SQL on. MontaSet and BuscaChave test it for Nothing
    ''' before running anything. Exclui, ExcluiAudioImp and SalvaAudioImp do not test it, so with no
    ''' connection their Execute call raises an error, which their handlers report with mRetorno =
    ''' 2.
    ''' </summary>
    Dim mCnx As Connection = Nothing
    ''' <summary>
    ''' Holds the recordset from the last MontaSet. LeProximo moves through it and sMoveDados copies
    ''' its current row into the fields, so both depend on MontaSet having run first. BuscaChave
    ''' uses a local recordset of its own and leaves this one as it was.
    ''' </summary>
    Dim mDSet As Recordset = Nothing
    ''' <summary>
    ''' Status read through Retorno. BuscaChave never writes it, so after a BuscaChave, Retorno
    ''' still shows the result of whichever method ran before. Read it right after the call whose
    ''' outcome you need.
    ''' </summary>
    Dim mRetorno As Short
    ''' <summary>
    ''' True means MontaSet reads all dates, newest first; False means the one date in DataExame.
    ''' </summary>
    Dim mTotalSet As Boolean
    Dim mOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse was never assigned.
    ''' </summary>
    Dim mTipoBanco As Short = -1

    ''' <summary>
    ''' Person part of the three-column key. It is appended after the % marker in every WHERE clause
    ''' and in both INSERTs. ExcluiAudioImp filters on it together with the exam code only.
    ''' </summary>
    Dim mseaCodPessoa As Integer
    ''' <summary>
    ''' Exam code part of the key, placed inside $[ ] in every statement. MontaSet also joins it to
    ''' EXAME_MEDICO and filters by company, so MontaSet can return no row for a record that
    ''' BuscaChave finds.
    ''' </summary>
    Dim mseaCodExameMedico As String = ""
    ''' <summary>
    ''' Declared with no type, so it is an Object and starts as Nothing. The Trim tests in Salva and
    ''' SalvaAudioImp treat Nothing as blank and write a NULL date. The key clauses append it after
    ''' "@" exactly as it stands.
    ''' </summary>
    Dim mseaDataExame
    ''' <summary>
    ''' The eight ExmAudRef and ExmAudSeq fields are plain integers. NULL loads as 0, and both Salva
    ''' branches write them after %, with no NULL case.
    ''' </summary>
    Dim mseaExmAudRefODNA As Short
    Dim mseaExmAudRefOENA As Short
    Dim mseaExmAudRefODOcup As Short
    Dim mseaExmAudRefOEOcup As Short
    Dim mseaExmAudSeqODNAEA As Short
    Dim mseaExmAudSeqOENAEA As Short
    Dim mseaExmAudSeqODOcup As Short
    Dim mseaExmAudSeqOEOcup As Short
    ''' <summary>
    ''' Text fields like this one are written inside $[ ] by both Salva branches and load as "" when
    ''' the column is NULL. So a NULL column that is read and saved again receives the $[ ] form of
    ''' an empty string, not NULL.
    ''' </summary>
    Dim mseaHoraExame As String = ""
    Dim mseaCodAudiometro As String = ""
    Dim mseaMeatoscopia As String = ""
    ''' <summary>
    ''' Numeric, with NULL loading as 0, so after a load a stored 0 and a NULL column look the same.
    ''' </summary>
    Dim mseaCabineAcustica As Short
    ''' <summary>
    ''' A Double, written after the # marker by both Salva branches. Its text in the statement comes
    ''' from the &amp; concatenation of the Double. NULL loads as 0.
    ''' </summary>
    Dim mseaTempoRepouso As Double
    ''' <summary>
    ''' The digits after LimAereo or LimOsseo name the frequency written by SalvaAudioImp: 025 is
    ''' 0,25, 05 is 0,5, 10 is 1, 120 is 12 and 160 is 16. A value of 9999 means blank and is stored
    ''' as NULL.
    ''' </summary>
    Dim mseaODLimAereo025 As Short
    Dim mseaODLimAereo05 As Short
    Dim mseaODLimAereo10 As Short
    Dim mseaODLimAereo20 As Short
    Dim mseaODLimAereo30 As Short
    Dim mseaODLimAereo40 As Short
    Dim mseaODLimAereo60 As Short
    Dim mseaODLimAereo80 As Short
    Dim mseaODLimAereo120 As Short
    Dim mseaODLimAereo160 As Short
    ''' <summary>
    ''' Bone counterparts of the air group above. They use the same frequency suffixes and the same
    ''' 9999-to-NULL rule in Salva. SalvaAudioImp reads only the ones from 05 to 60 of each ear's
    ''' bone group.
    ''' </summary>
    Dim mseaODLimOsseo025 As Short
    Dim mseaODLimOsseo05 As Short
    Dim mseaODLimOsseo10 As Short
    Dim mseaODLimOsseo20 As Short
    Dim mseaODLimOsseo30 As Short
    Dim mseaODLimOsseo40 As Short
    Dim mseaODLimOsseo60 As Short
    Dim mseaODLimOsseo80 As Short
    Dim mseaODLimOsseo120 As Short
    Dim mseaODLimOsseo160 As Short
    ''' <summary>
    ''' The OE air group feeds the ear code 2 rows in SalvaAudioImp and mirrors the OD group field
    ''' for field.
    ''' </summary>
    Dim mseaOELimAereo025 As Short
    Dim mseaOELimAereo05 As Short
    Dim mseaOELimAereo10 As Short
    Dim mseaOELimAereo20 As Short
    Dim mseaOELimAereo30 As Short
    Dim mseaOELimAereo40 As Short
    Dim mseaOELimAereo60 As Short
    Dim mseaOELimAereo80 As Short
    Dim mseaOELimAereo120 As Short
    Dim mseaOELimAereo160 As Short
    Dim mseaOELimOsseo025 As Short
    Dim mseaOELimOsseo05 As Short
    Dim mseaOELimOsseo10 As Short
    Dim mseaOELimOsseo20 As Short
    Dim mseaOELimOsseo30 As Short
    Dim mseaOELimOsseo40 As Short
    Dim mseaOELimOsseo60 As Short
    Dim mseaOELimOsseo80 As Short
    Dim mseaOELimOsseo120 As Short
    Dim mseaOELimOsseo160 As Short
    ''' <summary>
    ''' Per-ear text. It is "" when the column is NULL and is written with $[ ] in both Salva
    ''' branches.
    ''' </summary>
    Dim mseaODIntExameAtual As String = ""
    Dim mseaODIntExameSequencial As String = ""
    ''' <summary>
    ''' Per-ear numeric value. NULL loads as 0, and it is always written after %.
    ''' </summary>
    Dim mseaODExameOcupacional As Short
    Dim mseaOEIntExameAtual As String = ""
    Dim mseaOEIntExameSequencial As String = ""
    Dim mseaOEExameOcupacional As Short
    ''' <summary>
    ''' DadosAdicionais and its 1, 2 and 3 siblings are four separate text columns. No code here
    ''' joins or splits them.
    ''' </summary>
    Dim mseaDadosAdicionais As String = ""
    ''' <summary>
    ''' Loaded differently from the other numbers. sMoveDados joins "0" to the column text and
    ''' converts that to Short. A column value that is not numeric text fails the conversion and
    ''' ends the copy with mRetorno = 2.
    ''' </summary>
    Dim mseaCodMedico As Short
    ''' <summary>
    ''' Read only by MontaSet, as the ED.dcrCodEmpresa filter. Nothing in the class resets it, so it
    ''' carries over from one MontaSet to the next.
    ''' </summary>
    Dim mCodEmpresa As String = ""
    ''' <summary>
    ''' Overwritten by each sMoveDados from the joined exmDenominacao column. It is never written to
    ''' the database.
    ''' </summary>
    Dim mExameDenominacao As String = ""
    ''' <summary>
    ''' The M and A groups cover the same ten frequencies per ear and conduction as the main
    ''' thresholds. NULL loads as 0, and they are always written as numbers.
    ''' </summary>
    Dim mseaODLimAereoM025 As Short
    Dim mseaODLimAereoM05 As Short
    Dim mseaODLimAereoM10 As Short
    Dim mseaODLimAereoM20 As Short
    Dim mseaODLimAereoM30 As Short
    Dim mseaODLimAereoM40 As Short
    Dim mseaODLimAereoM60 As Short
    Dim mseaODLimAereoM80 As Short
    Dim mseaODLimAereoM120 As Short
    Dim mseaODLimAereoM160 As Short
    ''' <summary>
    ''' The A group of each ear and conduction follows its M group column for column. Salva writes
    ''' both groups as plain numbers, only in the INSERT or in the second UPDATE.
    ''' </summary>
    Dim mseaODLimAereoA025 As Short
    Dim mseaODLimAereoA05 As Short
    Dim mseaODLimAereoA10 As Short
    Dim mseaODLimAereoA20 As Short
    Dim mseaODLimAereoA30 As Short
    Dim mseaODLimAereoA40 As Short
    Dim mseaODLimAereoA60 As Short
    Dim mseaODLimAereoA80 As Short
    Dim mseaODLimAereoA120 As Short
    Dim mseaODLimAereoA160 As Short
    ''' <summary>
    ''' OD bone M and A groups, in the same ten-frequency layout as the OD air M and A groups above.
    ''' </summary>
    Dim mseaODLimOsseoM025 As Short
    Dim mseaODLimOsseoM05 As Short
    Dim mseaODLimOsseoM10 As Short
    Dim mseaODLimOsseoM20 As Short
    Dim mseaODLimOsseoM30 As Short
    Dim mseaODLimOsseoM40 As Short
    Dim mseaODLimOsseoM60 As Short
    Dim mseaODLimOsseoM80 As Short
    Dim mseaODLimOsseoM120 As Short
    Dim mseaODLimOsseoM160 As Short
    Dim mseaODLimOsseoA025 As Short
    Dim mseaODLimOsseoA05 As Short
    Dim mseaODLimOsseoA10 As Short
    Dim mseaODLimOsseoA20 As Short
    Dim mseaODLimOsseoA30 As Short
    Dim mseaODLimOsseoA40 As Short
    Dim mseaODLimOsseoA60 As Short
    Dim mseaODLimOsseoA80 As Short
    Dim mseaODLimOsseoA120 As Short
    Dim mseaODLimOsseoA160 As Short
    ''' <summary>
    ''' OE air M and A groups. They occupy the fifth and sixth blocks of ten in the M and A column
    ''' order that Salva uses.
    ''' </summary>
    Dim mseaOELimAereoM025 As Short
    Dim mseaOELimAereoM05 As Short
    Dim mseaOELimAereoM10 As Short
    Dim mseaOELimAereoM20 As Short
    Dim mseaOELimAereoM30 As Short
    Dim mseaOELimAereoM40 As Short
    Dim mseaOELimAereoM60 As Short
    Dim mseaOELimAereoM80 As Short
    Dim mseaOELimAereoM120 As Short
    Dim mseaOELimAereoM160 As Short
    Dim mseaOELimAereoA025 As Short
    Dim mseaOELimAereoA05 As Short
    Dim mseaOELimAereoA10 As Short
    Dim mseaOELimAereoA20 As Short
    Dim mseaOELimAereoA30 As Short
    Dim mseaOELimAereoA40 As Short
    Dim mseaOELimAereoA60 As Short
    Dim mseaOELimAereoA80 As Short
    Dim mseaOELimAereoA120 As Short
    Dim mseaOELimAereoA160 As Short
    Dim mseaOELimOsseoM025 As Short
    Dim mseaOELimOsseoM05 As Short
    Dim mseaOELimOsseoM10 As Short
    Dim mseaOELimOsseoM20 As Short
    Dim mseaOELimOsseoM30 As Short
    Dim mseaOELimOsseoM40 As Short
    Dim mseaOELimOsseoM60 As Short
    Dim mseaOELimOsseoM80 As Short
    Dim mseaOELimOsseoM120 As Short
    Dim mseaOELimOsseoM160 As Short
    Dim mseaOELimOsseoA025 As Short
    Dim mseaOELimOsseoA05 As Short
    Dim mseaOELimOsseoA10 As Short
    Dim mseaOELimOsseoA20 As Short
    Dim mseaOELimOsseoA30 As Short
    Dim mseaOELimOsseoA40 As Short
    Dim mseaOELimOsseoA60 As Short
    Dim mseaOELimOsseoA80 As Short
    Dim mseaOELimOsseoA120 As Short
    Dim mseaOELimOsseoA160 As Short
    ''' <summary>
    ''' A second Meatoscopia text column. It is loaded and saved like Meatoscopia, but it sits after
    ''' the M and A groups in the INSERT lists.
    ''' </summary>
    Dim mseaMeatoscopia1 As String = ""

    ''' <summary>
    ''' These three text fields, like Meatoscopia1, come after the M and A groups in the INSERT. On
    ''' update they are written by the first UPDATE, not the second.
    ''' </summary>
    Dim mseaDadosAdicionais1 As String = ""
    Dim mseaDadosAdicionais2 As String = ""
    Dim mseaDadosAdicionais3 As String = ""
    ''' <summary>
    ''' Key part. If it changes after BuscaChave, Salva acts on a different row from the one that
    ''' was looked up. Exclui and ExcluiAudioImp delete by whatever value it holds when they run.
    ''' </summary>
    Public Property CodPessoa As Integer
        Set(value As Integer)
            mseaCodPessoa = value
        End Set
        Get
            ' Assigning to the property name sets the value the Get returns. Every accessor in
            ' this class uses that form.
            CodPessoa = mseaCodPessoa
        End Get
    End Property
    ''' <summary>
    ''' Key part. Together with CodPessoa, it is the whole filter of ExcluiAudioImp.
    ''' </summary>
    Public Property CodExameMedico As String
        Set(value As String)
            mseaCodExameMedico = value
        End Set
        Get
            CodExameMedico = mseaCodExameMedico
        End Get
    End Property
    ''' <summary>
    ''' Untyped. It holds whatever is assigned, and after a load it holds the field value or "". It
    ''' is appended after "@" in every key clause, so its text form decides which row is addressed.
    ''' </summary>
    Public Property DataExame
        Set(value)
            ' Stored as given, with no conversion or validation. A string, a Date or Nothing all
            ' reach the key clauses in their text form.
            mseaDataExame = value
        End Set
        Get
            DataExame = mseaDataExame
        End Get
    End Property
    ''' <summary>
    ''' The reference and sequence properties just pass values through. They reach the database only
    ''' through Salva.
    ''' </summary>
    Public Property ExmAudRefODNA As Short
        Set(ByVal pExmAudRefODNA As Short)
            mseaExmAudRefODNA = pExmAudRefODNA
        End Set
        Get
            ExmAudRefODNA = mseaExmAudRefODNA
        End Get
    End Property
    Public Property ExmAudRefOENA As Short
        Set(ByVal pExmAudRefOENA As Short)
            mseaExmAudRefOENA = pExmAudRefOENA
        End Set
        Get
            ExmAudRefOENA = mseaExmAudRefOENA
        End Get
    End Property
    Public Property ExmAudRefODOcup As Short
        Set(ByVal pExmAudRefODOcup As Short)
            mseaExmAudRefODOcup = pExmAudRefODOcup
        End Set
        Get
            ExmAudRefODOcup = mseaExmAudRefODOcup
        End Get
    End Property
    Public Property ExmAudRefOEOcup As Short
        Set(ByVal pExmAudRefOEOcup As Short)
            mseaExmAudRefOEOcup = pExmAudRefOEOcup
        End Set
        Get
            ExmAudRefOEOcup = mseaExmAudRefOEOcup
        End Get
    End Property
    ''' <summary>
    ''' Sequence values are stored and loaded like the reference values, with NULL as 0.
    ''' </summary>
    Public Property ExmAudSeqODNAEA As Short
        Set(ByVal pExmAudSeqODNAEA As Short)
            mseaExmAudSeqODNAEA = pExmAudSeqODNAEA
        End Set
        Get
            ExmAudSeqODNAEA = mseaExmAudSeqODNAEA
        End Get
    End Property
    Public Property ExmAudSeqOENAEA As Short
        Set(ByVal pExmAudSeqOENAEA As Short)
            mseaExmAudSeqOENAEA = pExmAudSeqOENAEA
        End Set
        Get
            ExmAudSeqOENAEA = mseaExmAudSeqOENAEA
        End Get
    End Property
    Public Property ExmAudSeqODOcup As Short
        Set(ByVal pExmAudSeqODOcup As Short)
            mseaExmAudSeqODOcup = pExmAudSeqODOcup
        End Set
        Get
            ExmAudSeqODOcup = mseaExmAudSeqODOcup
        End Get
    End Property
    Public Property ExmAudSeqOEOcup As Short
        Set(ByVal pExmAudSeqOEOcup As Short)
            mseaExmAudSeqOEOcup = pExmAudSeqOEOcup
        End Set
        Get
            ExmAudSeqOEOcup = mseaExmAudSeqOEOcup
        End Get
    End Property
    ''' <summary>
    ''' Plain text with no format check. Salva writes it between $[ and ].
    ''' </summary>
    Public Property HoraExame As String
        Set(value As String)
            mseaHoraExame = value
        End Set
        Get
            HoraExame = mseaHoraExame
        End Get
    End Property
    ''' <summary>
    ''' Plain text saved with $[ ] and loaded as "" from NULL.
    ''' </summary>
    Public Property CodAudiometro As String
        Set(value As String)
            mseaCodAudiometro = value
        End Set
        Get
            CodAudiometro = mseaCodAudiometro
        End Get
    End Property
    ''' <summary>
    ''' First Meatoscopia text column. It is written near the start of both Salva lists, right after
    ''' seaCodAudiometro.
    ''' </summary>
    Public Property Meatoscopia As String
        Set(value As String)
            mseaMeatoscopia = value
        End Set
        Get
            Meatoscopia = mseaMeatoscopia
        End Get
    End Property
    ''' <summary>
    ''' Saved by the first UPDATE and at the end of the INSERT, not alongside Meatoscopia.
    ''' </summary>
    Public Property Meatoscopia1 As String
        Set(value As String)
            mseaMeatoscopia1 = value
        End Set
        Get
            Meatoscopia1 = mseaMeatoscopia1
        End Get
    End Property
    ''' <summary>
    ''' A numeric pass-through. NULL loads as 0, and it is always written after %.
    ''' </summary>
    Public Property CabineAcustica As Short
        Set(value As Short)
            mseaCabineAcustica = value
        End Set
        Get
            CabineAcustica = mseaCabineAcustica
        End Get
    End Property

    ''' <summary>
    ''' First of the 80 M and A properties. They have no blank marker: whatever is set here,
    ''' including 9999, is written by Salva as a number. After a load, 0 stands for both a stored 0
    ''' and a NULL column.
    ''' </summary>
    Public Property ODLimAereoM025 As Short
        Set(value As Short)
            mseaODLimAereoM025 = value
        End Set
        Get
            ODLimAereoM025 = mseaODLimAereoM025
        End Get
    End Property
    Public Property ODLimAereoM05 As Short
        Set(value As Short)
            mseaODLimAereoM05 = value
        End Set
        Get
            ODLimAereoM05 = mseaODLimAereoM05
        End Get
    End Property
    Public Property ODLimAereoM10 As Short
        Set(value As Short)
            mseaODLimAereoM10 = value
        End Set
        Get
            ODLimAereoM10 = mseaODLimAereoM10
        End Get
    End Property
    Public Property ODLimAereoM20 As Short
        Set(value As Short)
            mseaODLimAereoM20 = value
        End Set
        Get
            ODLimAereoM20 = mseaODLimAereoM20
        End Get
    End Property
    Public Property ODLimAereoM30 As Short
        Set(value As Short)
            mseaODLimAereoM30 = value
        End Set
        Get
            ODLimAereoM30 = mseaODLimAereoM30
        End Get
    End Property
    Public Property ODLimAereoM40 As Short
        Set(value As Short)
            mseaODLimAereoM40 = value
        End Set
        Get
            ODLimAereoM40 = mseaODLimAereoM40
        End Get
    End Property
    Public Property ODLimAereoM60 As Short
        Set(value As Short)
            mseaODLimAereoM60 = value
        End Set
        Get
            ODLimAereoM60 = mseaODLimAereoM60
        End Get
    End Property
    Public Property ODLimAereoM80 As Short
        Set(value As Short)
            mseaODLimAereoM80 = value
        End Set
        Get
            ODLimAereoM80 = mseaODLimAereoM80
        End Get
    End Property
    Public Property ODLimAereoM120 As Short
        Set(value As Short)
            mseaODLimAereoM120 = value
        End Set
        Get
            ODLimAereoM120 = mseaODLimAereoM120
        End Get
    End Property
    Public Property ODLimAereoM160 As Short
        Set(value As Short)
            mseaODLimAereoM160 = value
        End Set
        Get
            ODLimAereoM160 = mseaODLimAereoM160
        End Get
    End Property
    ''' <summary>
    ''' OD air A values, ten frequencies, stored as plain numbers.
    ''' </summary>
    Public Property ODLimAereoA025 As Short
        Set(value As Short)
            mseaODLimAereoA025 = value
        End Set
        Get
            ODLimAereoA025 = mseaODLimAereoA025
        End Get
    End Property
    Public Property ODLimAereoA05 As Short
        Set(value As Short)
            mseaODLimAereoA05 = value
        End Set
        Get
            ODLimAereoA05 = mseaODLimAereoA05
        End Get
    End Property
    Public Property ODLimAereoA10 As Short
        Set(value As Short)
            mseaODLimAereoA10 = value
        End Set
        Get
            ODLimAereoA10 = mseaODLimAereoA10
        End Get
    End Property
    Public Property ODLimAereoA20 As Short
        Set(value As Short)
            mseaODLimAereoA20 = value
        End Set
        Get
            ODLimAereoA20 = mseaODLimAereoA20
        End Get
    End Property
    Public Property ODLimAereoA30 As Short
        Set(value As Short)
            mseaODLimAereoA30 = value
        End Set
        Get
            ODLimAereoA30 = mseaODLimAereoA30
        End Get
    End Property
    Public Property ODLimAereoA40 As Short
        Set(value As Short)
            mseaODLimAereoA40 = value
        End Set
        Get
            ODLimAereoA40 = mseaODLimAereoA40
        End Get
    End Property
    Public Property ODLimAereoA60 As Short
        Set(value As Short)
            mseaODLimAereoA60 = value
        End Set
        Get
            ODLimAereoA60 = mseaODLimAereoA60
        End Get
    End Property
    Public Property ODLimAereoA80 As Short
        Set(value As Short)
            mseaODLimAereoA80 = value
        End Set
        Get
            ODLimAereoA80 = mseaODLimAereoA80
        End Get
    End Property
    Public Property ODLimAereoA120 As Short
        Set(value As Short)
            mseaODLimAereoA120 = value
        End Set
        Get
            ODLimAereoA120 = mseaODLimAereoA120
        End Get
    End Property
    Public Property ODLimAereoA160 As Short
        Set(value As Short)
            mseaODLimAereoA160 = value
        End Set
        Get
            ODLimAereoA160 = mseaODLimAereoA160
        End Get
    End Property
    ''' <summary>
    ''' OD bone M values. In the column lists they come after the OD air A group.
    ''' </summary>
    Public Property ODLimOsseoM025 As Short
        Set(value As Short)
            mseaODLimOsseoM025 = value
        End Set
        Get
            ODLimOsseoM025 = mseaODLimOsseoM025
        End Get
    End Property
    Public Property ODLimOsseoM05 As Short
        Set(value As Short)
            mseaODLimOsseoM05 = value
        End Set
        Get
            ODLimOsseoM05 = mseaODLimOsseoM05
        End Get
    End Property
    Public Property ODLimOsseoM10 As Short
        Set(value As Short)
            mseaODLimOsseoM10 = value
        End Set
        Get
            ODLimOsseoM10 = mseaODLimOsseoM10
        End Get
    End Property
    Public Property ODLimOsseoM20 As Short
        Set(value As Short)
            mseaODLimOsseoM20 = value
        End Set
        Get
            ODLimOsseoM20 = mseaODLimOsseoM20
        End Get
    End Property
    Public Property ODLimOsseoM30 As Short
        Set(value As Short)
            mseaODLimOsseoM30 = value
        End Set
        Get
            ODLimOsseoM30 = mseaODLimOsseoM30
        End Get
    End Property
    Public Property ODLimOsseoM40 As Short
        Set(value As Short)
            mseaODLimOsseoM40 = value
        End Set
        Get
            ODLimOsseoM40 = mseaODLimOsseoM40
        End Get
    End Property
    Public Property ODLimOsseoM60 As Short
        Set(value As Short)
            mseaODLimOsseoM60 = value
        End Set
        Get
            ODLimOsseoM60 = mseaODLimOsseoM60
        End Get
    End Property
    Public Property ODLimOsseoM80 As Short
        Set(value As Short)
            mseaODLimOsseoM80 = value
        End Set
        Get
            ODLimOsseoM80 = mseaODLimOsseoM80
        End Get
    End Property
    Public Property ODLimOsseoM120 As Short
        Set(value As Short)
            mseaODLimOsseoM120 = value
        End Set
        Get
            ODLimOsseoM120 = mseaODLimOsseoM120
        End Get
    End Property
    Public Property ODLimOsseoM160 As Short
        Set(value As Short)
            mseaODLimOsseoM160 = value
        End Set
        Get
            ODLimOsseoM160 = mseaODLimOsseoM160
        End Get
    End Property
    ''' <summary>
    ''' OD bone A values, the fourth block of ten in the M and A order.
    ''' </summary>
    Public Property ODLimOsseoA025 As Short
        Set(value As Short)
            mseaODLimOsseoA025 = value
        End Set
        Get
            ODLimOsseoA025 = mseaODLimOsseoA025
        End Get
    End Property
    Public Property ODLimOsseoA05 As Short
        Set(value As Short)
            mseaODLimOsseoA05 = value
        End Set
        Get
            ODLimOsseoA05 = mseaODLimOsseoA05
        End Get
    End Property
    Public Property ODLimOsseoA10 As Short
        Set(value As Short)
            mseaODLimOsseoA10 = value
        End Set
        Get
            ODLimOsseoA10 = mseaODLimOsseoA10
        End Get
    End Property
    Public Property ODLimOsseoA20 As Short
        Set(value As Short)
            mseaODLimOsseoA20 = value
        End Set
        Get
            ODLimOsseoA20 = mseaODLimOsseoA20
        End Get
    End Property
    Public Property ODLimOsseoA30 As Short
        Set(value As Short)
            mseaODLimOsseoA30 = value
        End Set
        Get
            ODLimOsseoA30 = mseaODLimOsseoA30
        End Get
    End Property
    Public Property ODLimOsseoA40 As Short
        Set(value As Short)
            mseaODLimOsseoA40 = value
        End Set
        Get
            ODLimOsseoA40 = mseaODLimOsseoA40
        End Get
    End Property
    Public Property ODLimOsseoA60 As Short
        Set(value As Short)
            mseaODLimOsseoA60 = value
        End Set
        Get
            ODLimOsseoA60 = mseaODLimOsseoA60
        End Get
    End Property
    Public Property ODLimOsseoA80 As Short
        Set(value As Short)
            mseaODLimOsseoA80 = value
        End Set
        Get
            ODLimOsseoA80 = mseaODLimOsseoA80
        End Get
    End Property
    Public Property ODLimOsseoA120 As Short
        Set(value As Short)
            mseaODLimOsseoA120 = value
        End Set
        Get
            ODLimOsseoA120 = mseaODLimOsseoA120
        End Get
    End Property
    Public Property ODLimOsseoA160 As Short
        Set(value As Short)
            mseaODLimOsseoA160 = value
        End Set
        Get
            ODLimOsseoA160 = mseaODLimOsseoA160
        End Get
    End Property
    ''' <summary>
    ''' OE bone M values. In the column lists they follow the OE air A group, even though they are
    ''' declared before it here.
    ''' </summary>
    Public Property OELimOsseoM025 As Short
        Set(value As Short)
            mseaOELimOsseoM025 = value
        End Set
        Get
            OELimOsseoM025 = mseaOELimOsseoM025
        End Get
    End Property
    Public Property OELimOsseoM05 As Short
        Set(value As Short)
            mseaOELimOsseoM05 = value
        End Set
        Get
            OELimOsseoM05 = mseaOELimOsseoM05
        End Get
    End Property
    Public Property OELimOsseoM10 As Short
        Set(value As Short)
            mseaOELimOsseoM10 = value
        End Set
        Get
            OELimOsseoM10 = mseaOELimOsseoM10
        End Get
    End Property
    Public Property OELimOsseoM20 As Short
        Set(value As Short)
            mseaOELimOsseoM20 = value
        End Set
        Get
            OELimOsseoM20 = mseaOELimOsseoM20
        End Get
    End Property
    Public Property OELimOsseoM30 As Short
        Set(value As Short)
            mseaOELimOsseoM30 = value
        End Set
        Get
            OELimOsseoM30 = mseaOELimOsseoM30
        End Get
    End Property
    Public Property OELimOsseoM40 As Short
        Set(value As Short)
            mseaOELimOsseoM40 = value
        End Set
        Get
            OELimOsseoM40 = mseaOELimOsseoM40
        End Get
    End Property
    Public Property OELimOsseoM60 As Short
        Set(value As Short)
            mseaOELimOsseoM60 = value
        End Set
        Get
            OELimOsseoM60 = mseaOELimOsseoM60
        End Get
    End Property
    Public Property OELimOsseoM80 As Short
        Set(value As Short)
            mseaOELimOsseoM80 = value
        End Set
        Get
            OELimOsseoM80 = mseaOELimOsseoM80
        End Get
    End Property
    Public Property OELimOsseoM120 As Short
        Set(value As Short)
            mseaOELimOsseoM120 = value
        End Set
        Get
            OELimOsseoM120 = mseaOELimOsseoM120
        End Get
    End Property
    Public Property OELimOsseoM160 As Short
        Set(value As Short)
            mseaOELimOsseoM160 = value
        End Set
        Get
            OELimOsseoM160 = mseaOELimOsseoM160
        End Get
    End Property
    ''' <summary>
    ''' OE bone A values, the last block of ten in the M and A columns of both Salva statements.
    ''' </summary>
    Public Property OELimOsseoA025 As Short
        Set(value As Short)
            mseaOELimOsseoA025 = value
        End Set
        Get
            OELimOsseoA025 = mseaOELimOsseoA025
        End Get
    End Property
    Public Property OELimOsseoA05 As Short
        Set(value As Short)
            mseaOELimOsseoA05 = value
        End Set
        Get
            OELimOsseoA05 = mseaOELimOsseoA05
        End Get
    End Property
    Public Property OELimOsseoA10 As Short
        Set(value As Short)
            mseaOELimOsseoA10 = value
        End Set
        Get
            OELimOsseoA10 = mseaOELimOsseoA10
        End Get
    End Property
    Public Property OELimOsseoA20 As Short
        Set(value As Short)
            mseaOELimOsseoA20 = value
        End Set
        Get
            OELimOsseoA20 = mseaOELimOsseoA20
        End Get
    End Property
    Public Property OELimOsseoA30 As Short
        Set(value As Short)
            mseaOELimOsseoA30 = value
        End Set
        Get
            OELimOsseoA30 = mseaOELimOsseoA30
        End Get
    End Property
    Public Property OELimOsseoA40 As Short
        Set(value As Short)
            mseaOELimOsseoA40 = value
        End Set
        Get
            OELimOsseoA40 = mseaOELimOsseoA40
        End Get
    End Property
    Public Property OELimOsseoA60 As Short
        Set(value As Short)
            mseaOELimOsseoA60 = value
        End Set
        Get
            OELimOsseoA60 = mseaOELimOsseoA60
        End Get
    End Property
    Public Property OELimOsseoA80 As Short
        Set(value As Short)
            mseaOELimOsseoA80 = value
        End Set
        Get
            OELimOsseoA80 = mseaOELimOsseoA80
        End Get
    End Property
    Public Property OELimOsseoA120 As Short
        Set(value As Short)
            mseaOELimOsseoA120 = value
        End Set
        Get
            OELimOsseoA120 = mseaOELimOsseoA120
        End Get
    End Property
    Public Property OELimOsseoA160 As Short
        Set(value As Short)
            mseaOELimOsseoA160 = value
        End Set
        Get
            OELimOsseoA160 = mseaOELimOsseoA160
        End Get
    End Property
    ''' <summary>
    ''' OE air M values, the fifth block of ten in the column order.
    ''' </summary>
    Public Property OELimAereoM025 As Short
        Set(value As Short)
            mseaOELimAereoM025 = value
        End Set
        Get
            OELimAereoM025 = mseaOELimAereoM025
        End Get
    End Property
    Public Property OELimAereoM05 As Short
        Set(value As Short)
            mseaOELimAereoM05 = value
        End Set
        Get
            OELimAereoM05 = mseaOELimAereoM05
        End Get
    End Property
    Public Property OELimAereoM10 As Short
        Set(value As Short)
            mseaOELimAereoM10 = value
        End Set
        Get
            OELimAereoM10 = mseaOELimAereoM10
        End Get
    End Property
    Public Property OELimAereoM20 As Short
        Set(value As Short)
            mseaOELimAereoM20 = value
        End Set
        Get
            OELimAereoM20 = mseaOELimAereoM20
        End Get
    End Property
    Public Property OELimAereoM30 As Short
        Set(value As Short)
            mseaOELimAereoM30 = value
        End Set
        Get
            OELimAereoM30 = mseaOELimAereoM30
        End Get
    End Property
    Public Property OELimAereoM40 As Short
        Set(value As Short)
            mseaOELimAereoM40 = value
        End Set
        Get
            OELimAereoM40 = mseaOELimAereoM40
        End Get
    End Property
    Public Property OELimAereoM60 As Short
        Set(value As Short)
            mseaOELimAereoM60 = value
        End Set
        Get
            OELimAereoM60 = mseaOELimAereoM60
        End Get
    End Property
    Public Property OELimAereoM80 As Short
        Set(value As Short)
            mseaOELimAereoM80 = value
        End Set
        Get
            OELimAereoM80 = mseaOELimAereoM80
        End Get
    End Property
    Public Property OELimAereoM120 As Short
        Set(value As Short)
            mseaOELimAereoM120 = value
        End Set
        Get
            OELimAereoM120 = mseaOELimAereoM120
        End Get
    End Property
    Public Property OELimAereoM160 As Short
        Set(value As Short)
            mseaOELimAereoM160 = value
        End Set
        Get
            OELimAereoM160 = mseaOELimAereoM160
        End Get
    End Property
    ''' <summary>
    ''' OE air A values, the sixth block of ten in the column order.
    ''' </summary>
    Public Property OELimAereoA025 As Short
        Set(value As Short)
            mseaOELimAereoA025 = value
        End Set
        Get
            OELimAereoA025 = mseaOELimAereoA025
        End Get
    End Property
    Public Property OELimAereoA05 As Short
        Set(value As Short)
            mseaOELimAereoA05 = value
        End Set
        Get
            OELimAereoA05 = mseaOELimAereoA05
        End Get
    End Property
    Public Property OELimAereoA10 As Short
        Set(value As Short)
            mseaOELimAereoA10 = value
        End Set
        Get
            OELimAereoA10 = mseaOELimAereoA10
        End Get
    End Property
    Public Property OELimAereoA20 As Short
        Set(value As Short)
            mseaOELimAereoA20 = value
        End Set
        Get
            OELimAereoA20 = mseaOELimAereoA20
        End Get
    End Property
    Public Property OELimAereoA30 As Short
        Set(value As Short)
            mseaOELimAereoA30 = value
        End Set
        Get
            OELimAereoA30 = mseaOELimAereoA30
        End Get
    End Property
    Public Property OELimAereoA40 As Short
        Set(value As Short)
            mseaOELimAereoA40 = value
        End Set
        Get
            OELimAereoA40 = mseaOELimAereoA40
        End Get
    End Property
    Public Property OELimAereoA60 As Short
        Set(value As Short)
            mseaOELimAereoA60 = value
        End Set
        Get
            OELimAereoA60 = mseaOELimAereoA60
        End Get
    End Property
    Public Property OELimAereoA80 As Short
        Set(value As Short)
            mseaOELimAereoA80 = value
        End Set
        Get
            OELimAereoA80 = mseaOELimAereoA80
        End Get
    End Property
    Public Property OELimAereoA120 As Short
        Set(value As Short)
            mseaOELimAereoA120 = value
        End Set
        Get
            OELimAereoA120 = mseaOELimAereoA120
        End Get
    End Property
    Public Property OELimAereoA160 As Short
        Set(value As Short)
            mseaOELimAereoA160 = value
        End Set
        Get
            OELimAereoA160 = mseaOELimAereoA160
        End Get
    End Property

    ''' <summary>
    ''' First of the 40 main threshold properties. Set 9999 to mark a value as blank, and Salva
    ''' writes NULL. Any other value, 0 included, is stored as that number.
    ''' </summary>
    Public Property ODLimAereo025 As Short
        Set(value As Short)
            mseaODLimAereo025 = value
        End Set
        Get
            ODLimAereo025 = mseaODLimAereo025
        End Get
    End Property
    Public Property ODLimAereo05 As Short
        Set(value As Short)
            mseaODLimAereo05 = value
        End Set
        Get
            ODLimAereo05 = mseaODLimAereo05
        End Get
    End Property
    Public Property ODLimAereo10 As Short
        Set(value As Short)
            mseaODLimAereo10 = value
        End Set
        Get
            ODLimAereo10 = mseaODLimAereo10
        End Get
    End Property
    Public Property ODLimAereo20 As Short
        Set(value As Short)
            mseaODLimAereo20 = value
        End Set
        Get
            ODLimAereo20 = mseaODLimAereo20
        End Get
    End Property
    Public Property ODLimAereo30 As Short
        Set(value As Short)
            mseaODLimAereo30 = value
        End Set
        Get
            ODLimAereo30 = mseaODLimAereo30
        End Get
    End Property
    Public Property ODLimAereo40 As Short
        Set(value As Short)
            mseaODLimAereo40 = value
        End Set
        Get
            ODLimAereo40 = mseaODLimAereo40
        End Get
    End Property
    Public Property ODLimAereo60 As Short
        Set(value As Short)
            mseaODLimAereo60 = value
        End Set
        Get
            ODLimAereo60 = mseaODLimAereo60
        End Get
    End Property
    Public Property ODLimAereo80 As Short
        Set(value As Short)
            mseaODLimAereo80 = value
        End Set
        Get
            ODLimAereo80 = mseaODLimAereo80
        End Get
    End Property
    Public Property ODLimAereo120 As Short
        Set(value As Short)
            mseaODLimAereo120 = value
        End Set
        Get
            ODLimAereo120 = mseaODLimAereo120
        End Get
    End Property
    Public Property ODLimAereo160 As Short
        Set(value As Short)
            mseaODLimAereo160 = value
        End Set
        Get
            ODLimAereo160 = mseaODLimAereo160
        End Get
    End Property
    ''' <summary>
    ''' OD bone main thresholds, with the same 9999 rule as the air ones.
    ''' </summary>
    Public Property ODLimOsseo025 As Short
        Set(value As Short)
            mseaODLimOsseo025 = value
        End Set
        Get
            ODLimOsseo025 = mseaODLimOsseo025
        End Get
    End Property
    Public Property ODLimOsseo05 As Short
        Set(value As Short)
            mseaODLimOsseo05 = value
        End Set
        Get
            ODLimOsseo05 = mseaODLimOsseo05
        End Get
    End Property
    Public Property ODLimOsseo10 As Short
        Set(value As Short)
            mseaODLimOsseo10 = value
        End Set
        Get
            ODLimOsseo10 = mseaODLimOsseo10
        End Get
    End Property
    Public Property ODLimOsseo20 As Short
        Set(value As Short)
            mseaODLimOsseo20 = value
        End Set
        Get
            ODLimOsseo20 = mseaODLimOsseo20
        End Get
    End Property
    Public Property ODLimOsseo30 As Short
        Set(value As Short)
            mseaODLimOsseo30 = value
        End Set
        Get
            ODLimOsseo30 = mseaODLimOsseo30
        End Get
    End Property
    Public Property ODLimOsseo40 As Short
        Set(value As Short)
            mseaODLimOsseo40 = value
        End Set
        Get
            ODLimOsseo40 = mseaODLimOsseo40
        End Get
    End Property
    Public Property ODLimOsseo60 As Short
        Set(value As Short)
            mseaODLimOsseo60 = value
        End Set
        Get
            ODLimOsseo60 = mseaODLimOsseo60
        End Get
    End Property
    Public Property ODLimOsseo80 As Short
        Set(value As Short)
            mseaODLimOsseo80 = value
        End Set
        Get
            ODLimOsseo80 = mseaODLimOsseo80
        End Get
    End Property
    ''' <summary>
    ''' Declared ahead of ODLimOsseo120. The order of properties does not affect the SQL, where the
    ''' column lists fix the order.
    ''' </summary>
    Public Property ODLimOsseo160 As Short
        Set(value As Short)
            mseaODLimOsseo160 = value
        End Set
        Get
            ODLimOsseo160 = mseaODLimOsseo160
        End Get
    End Property
    Public Property ODLimOsseo120 As Short
        Set(value As Short)
            mseaODLimOsseo120 = value
        End Set
        Get
            ODLimOsseo120 = mseaODLimOsseo120
        End Get
    End Property
    ''' <summary>
    ''' OE air main thresholds. SalvaAudioImp uses them for ear code 2.
    ''' </summary>
    Public Property OELimAereo025 As Short
        Set(value As Short)
            mseaOELimAereo025 = value
        End Set
        Get
            OELimAereo025 = mseaOELimAereo025
        End Get
    End Property
    Public Property OELimAereo05 As Short
        Set(value As Short)
            mseaOELimAereo05 = value
        End Set
        Get
            OELimAereo05 = mseaOELimAereo05
        End Get
    End Property
    Public Property OELimAereo10 As Short
        Set(value As Short)
            mseaOELimAereo10 = value
        End Set
        Get
            OELimAereo10 = mseaOELimAereo10
        End Get
    End Property
    Public Property OELimAereo20 As Short
        Set(value As Short)
            mseaOELimAereo20 = value
        End Set
        Get
            OELimAereo20 = mseaOELimAereo20
        End Get
    End Property
    Public Property OELimAereo30 As Short
        Set(value As Short)
            mseaOELimAereo30 = value
        End Set
        Get
            OELimAereo30 = mseaOELimAereo30
        End Get
    End Property
    Public Property OELimAereo40 As Short
        Set(value As Short)
            mseaOELimAereo40 = value
        End Set
        Get
            OELimAereo40 = mseaOELimAereo40
        End Get
    End Property
    Public Property OELimAereo60 As Short
        Set(value As Short)
            mseaOELimAereo60 = value
        End Set
        Get
            OELimAereo60 = mseaOELimAereo60
        End Get
    End Property
    Public Property OELimAereo80 As Short
        Set(value As Short)
            mseaOELimAereo80 = value
        End Set
        Get
            OELimAereo80 = mseaOELimAereo80
        End Get
    End Property
    Public Property OELimAereo120 As Short
        Set(value As Short)
            mseaOELimAereo120 = value
        End Set
        Get
            OELimAereo120 = mseaOELimAereo120
        End Get
    End Property
    Public Property OELimAereo160 As Short
        Set(value As Short)
            mseaOELimAereo160 = value
        End Set
        Get
            OELimAereo160 = mseaOELimAereo160
        End Get
    End Property
    ''' <summary>
    ''' OE bone main thresholds. SalvaAudioImp writes only the 05 to 60 ones, in the bone column of
    ''' rows 12 to 17.
    ''' </summary>
    Public Property OELimOsseo025 As Short
        Set(value As Short)
            mseaOELimOsseo025 = value
        End Set
        Get
            OELimOsseo025 = mseaOELimOsseo025
        End Get
    End Property
    Public Property OELimOsseo05 As Short
        Set(value As Short)
            mseaOELimOsseo05 = value
        End Set
        Get
            OELimOsseo05 = mseaOELimOsseo05
        End Get
    End Property
    Public Property OELimOsseo10 As Short
        Set(value As Short)
            mseaOELimOsseo10 = value
        End Set
        Get
            OELimOsseo10 = mseaOELimOsseo10
        End Get
    End Property
    Public Property OELimOsseo20 As Short
        Set(value As Short)
            mseaOELimOsseo20 = value
        End Set
        Get
            OELimOsseo20 = mseaOELimOsseo20
        End Get
    End Property
    Public Property OELimOsseo30 As Short
        Set(value As Short)
            mseaOELimOsseo30 = value
        End Set
        Get
            OELimOsseo30 = mseaOELimOsseo30
        End Get
    End Property
    Public Property OELimOsseo40 As Short
        Set(value As Short)
            mseaOELimOsseo40 = value
        End Set
        Get
            OELimOsseo40 = mseaOELimOsseo40
        End Get
    End Property
    Public Property OELimOsseo60 As Short
        Set(value As Short)
            mseaOELimOsseo60 = value
        End Set
        Get
            OELimOsseo60 = mseaOELimOsseo60
        End Get
    End Property
    Public Property OELimOsseo80 As Short
        Set(value As Short)
            mseaOELimOsseo80 = value
        End Set
        Get
            OELimOsseo80 = mseaOELimOsseo80
        End Get
    End Property
    Public Property OELimOsseo120 As Short
        Set(value As Short)
            mseaOELimOsseo120 = value
        End Set
        Get
            OELimOsseo120 = mseaOELimOsseo120
        End Get
    End Property
    Public Property OELimOsseo160 As Short
        Set(value As Short)
            mseaOELimOsseo160 = value
        End Set
        Get
            OELimOsseo160 = mseaOELimOsseo160
        End Get
    End Property
    ''' <summary>
    ''' Per-ear text, written with $[ ] in both Salva branches.
    ''' </summary>
    Public Property ODIntExameAtual As String
        Set(value As String)
            mseaODIntExameAtual = value
        End Set
        Get
            ODIntExameAtual = mseaODIntExameAtual
        End Get
    End Property
    Public Property ODIntExameSequencial As String
        Set(value As String)
            mseaODIntExameSequencial = value
        End Set
        Get
            ODIntExameSequencial = mseaODIntExameSequencial
        End Get
    End Property
    ''' <summary>
    ''' Per-ear number. NULL loads as 0.
    ''' </summary>
    Public Property ODExameOcupacional As Short
        Set(value As Short)
            mseaODExameOcupacional = value
        End Set
        Get
            ODExameOcupacional = mseaODExameOcupacional
        End Get
    End Property
    Public Property OEIntExameAtual As String
        Set(value As String)
            mseaOEIntExameAtual = value
        End Set
        Get
            OEIntExameAtual = mseaOEIntExameAtual
        End Get
    End Property
    Public Property OEIntExameSequencial As String
        Set(value As String)
            mseaOEIntExameSequencial = value
        End Set
        Get
            OEIntExameSequencial = mseaOEIntExameSequencial
        End Get
    End Property
    Public Property OEExameOcupacional As Short
        Set(value As Short)
            mseaOEExameOcupacional = value
        End Set
        Get
            OEExameOcupacional = mseaOEExameOcupacional
        End Get
    End Property
    ''' <summary>
    ''' First additional-text column. It is saved with $[ ] in the middle of the lists, before
    ''' seaCodMedico.
    ''' </summary>
    Public Property DadosAdicionais As String
        Set(value As String)
            mseaDadosAdicionais = value
        End Set
        Get
            DadosAdicionais = mseaDadosAdicionais
        End Get
    End Property
    ''' <summary>
    ''' Saved by the first UPDATE and at the end of the INSERT, next to Meatoscopia1.
    ''' </summary>
    Public Property DadosAdicionais1 As String
        Set(value As String)
            mseaDadosAdicionais1 = value
        End Set
        Get
            DadosAdicionais1 = mseaDadosAdicionais1
        End Get
    End Property
    Public Property DadosAdicionais2 As String
        Set(value As String)
            mseaDadosAdicionais2 = value
        End Set
        Get
            DadosAdicionais2 = mseaDadosAdicionais2
        End Get
    End Property
    Public Property DadosAdicionais3 As String
        Set(value As String)
            mseaDadosAdicionais3 = value
        End Set
        Get
            DadosAdicionais3 = mseaDadosAdicionais3
        End Get
    End Property
    ''' <summary>
    ''' Saved after the # marker. NULL loads as 0.
    ''' </summary>
    Public Property TempoRepouso As Double
        Set(ByVal pTempoRepouso As Double)
            mseaTempoRepouso = pTempoRepouso
        End Set
        Get
            TempoRepouso = mseaTempoRepouso
        End Get
    End Property
    ''' <summary>
    ''' Saved after %. On load it goes through the "0" prefix conversion in sMoveDados rather than
    ''' an IsDBNull test.
    ''' </summary>
    Public Property CodMedico As Short
        Set(ByVal pCodMedico As Short)
            mseaCodMedico = pCodMedico
        End Set
        Get
            CodMedico = mseaCodMedico
        End Get
    End Property
    ''' <summary>
    ''' Filled only by MontaSet and LeProximo, from the EXAME_MEDICO join.
    ''' </summary>
    Public ReadOnly Property ExameDenominacao As String
        Get
            ' Reflects the last row loaded by MontaSet or LeProximo. It is empty text when
            ' exmDenominacao is NULL.
            ExameDenominacao = mExameDenominacao
        End Get
    End Property
    ''' <summary>
    ''' Used only as the company filter in MontaSet. An empty value matches only exams linked to an
    ''' empty company code.
    ''' </summary>
    Public WriteOnly Property CodEmpresa As String
        Set(value As String)
            ' No other method resets it. Assign it before each MontaSet that needs a different
            ' company.
            mCodEmpresa = value
        End Set
    End Property

    Public Property BDConexao() As Connection
        Set(ByVal pValue As Connection)
            ' Assigning a connection here changes what every later statement runs on. The stored
            ' reference is the caller's own object, so if the caller closes or swaps that
            ' connection, this class is affected at once.
            mCnx = New Connection
            mCnx = pValue
            ' Assigning a connection also sets mTotalSet to True, which makes MontaSet load every
            ' exam date for the person and exam, newest first. To load only the date in DataExame,
            ' set TotalSet to False after BDConexao, not before.
            mTotalSet = True
        End Set
        Get
            ' Returns the reference that every Execute in the class uses.
            BDConexao = mCnx
        End Get
    End Property

    ''' <summary>
    ''' 0 means success, 1 means no record (MontaSet, LeProximo, sMoveDados), and 2 means error.
    ''' BuscaChave reports through its return value instead.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            ' Check it right after the call it refers to. Several methods set it on every path,
            ' but BuscaChave leaves it unchanged.
            Retorno = mRetorno
        End Get
    End Property
    ''' <summary>
    ''' Writes 20 rows into SAU_EXAME_AUDIO_IMPRESSAO, one per ear and frequency, which feed the
    ''' printed audiogram. It deletes nothing first; ExcluiAudioImp clears the earlier rows for the
    ''' person and exam. It does not require BuscaChave. mRetorno is 0 after all 20 statements run,
    ''' or 2 after an error that is not retried.
    ''' </summary>
    Public Sub SalvaAudioImp()
        ' Runtime errors, including a failed Execute, go to Erro_Renamed. There CR_ExibeErros
        ' chooses between retrying the current row and giving up.
        On Error GoTo Erro_Renamed
        Dim mSQL As String = ""
        ' Example: if the INSERT for indice 14 fails and CR_ExibeErros returns 4, the For is
        ' entered again with indice still 14. Rows 14 to 20 are then built and executed, and rows
        ' 1 to 13 are not sent again.
        Dim indice As Short = 1
' Reexecuta sits above the loop, and the loop starts from the current indice, so a retry from the
' handler builds and executes the INSERTs again from the row that failed, keeping the rows already
' executed before the failure.
Reexecuta:
        ' When the loop completes, indice is 21. Because indice is local and starts at 1 on each
        ' call, every new call writes all 20 rows again.
        For indice = indice To 20
            ' Assigned rather than appended, so each pass starts a new statement and exactly one
            ' INSERT is executed per indice.
            mSQL = "INSERT INTO SAU_EXAME_AUDIO_IMPRESSAO("
            mSQL = mSQL & "CodPessoa,"
            mSQL = mSQL & "CodExameMedico,"
            mSQL = mSQL & "DataExame,"
            mSQL = mSQL & "CodOrelha,"
            mSQL = mSQL & "Frequencia,"
            mSQL = mSQL & "LimiarAereo,"
            mSQL = mSQL & "LimiarOsseo)"
            mSQL = mSQL & " VALUES ("
            ' The person value goes after % and the exam code inside $[ ]. ExcluiAudioImp filters
            ' on these same two columns when it clears the rows.
            mSQL = mSQL & "%" & mseaCodPessoa & ","
            mSQL = mSQL & "$[" & mseaCodExameMedico & "],"
            ' A blank DataExame gives print rows with a NULL date. ExcluiAudioImp still removes
            ' them, because its filter does not include the date.
            If Trim(mseaDataExame) = "" Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "@" & mseaDataExame & ","
            End If
            ' Ear code 1 goes with the OD fields and 2 with the OE fields. A reader of the print
            ' table tells the ears apart only by this value.
            If indice <= 10 Then
                mSQL = mSQL & "%" & "1" & ","
            Else
                mSQL = mSQL & "%" & "2" & ","
            End If
            ' Row layout: indices 1 to 10 are ear code 1 with the OD fields, and 11 to 20 are ear
            ' code 2 with the OE fields. Each half uses the same ten frequencies: 0,25 0,5 1 2 3 4
            ' 6 8 12 16. For example, indice 13 gives ear 2, frequency 1, OELimAereo10 and
            ' OELimOsseo10.
            Select Case indice
                Case 1
                    ' At 0,25 and at 8 only the air threshold is written. The bone column is NULL
                    ' even when the matching Osseo field holds a value.
                    mSQL = mSQL & "#" & "0,25" & ","
                    mSQL = mSQL & "%" & mseaODLimAereo025 & "," & "NULL)"
                ' From 0,5 through 6 (cases 2 to 7 and 12 to 17), both columns take the stored
                ' numbers, air first and bone second. This matches the LimiarAereo, LimiarOsseo
                ' order of the column list.
                Case 2
                    ' The frequency is literal text after #, with a comma as the decimal separator
                    ' whatever the machine's settings. Only the whole-number frequencies have no
                    ' separator.
                    mSQL = mSQL & "#" & "0,5" & ","
                    mSQL = mSQL & "%" & mseaODLimAereo05 & ","
                    mSQL = mSQL & "%" & mseaODLimOsseo05 & ")"
                Case 3
                    mSQL = mSQL & "#" & "1" & ","
                    mSQL = mSQL & "%" & mseaODLimAereo10 & ","
                    mSQL = mSQL & "%" & mseaODLimOsseo10 & ")"
                Case 4
                    mSQL = mSQL & "#" & "2" & ","
                    mSQL = mSQL & "%" & mseaODLimAereo20 & ","
                    mSQL = mSQL & "%" & mseaODLimOsseo20 & ")"
                Case 5
                    mSQL = mSQL & "#" & "3" & ","
                    mSQL = mSQL & "%" & mseaODLimAereo30 & ","
                    mSQL = mSQL & "%" & mseaODLimOsseo30 & ")"
                Case 6
                    mSQL = mSQL & "#" & "4" & ","
                    mSQL = mSQL & "%" & mseaODLimAereo40 & ","
                    mSQL = mSQL & "%" & mseaODLimOsseo40 & ")"
                Case 7
                    mSQL = mSQL & "#" & "6" & ","
                    mSQL = mSQL & "%" & mseaODLimAereo60 & ","
                    mSQL = mSQL & "%" & mseaODLimOsseo60 & ")"
                Case 8
                    mSQL = mSQL & "#" & "8" & ","
                    ' Same shape as 0,25: the air number, then a literal NULL for the bone column.
                    mSQL = mSQL & "%" & mseaODLimAereo80 & "," & "NULL)"
                Case 9
                    mSQL = mSQL & "#" & "12" & ","
                    ' At 12 and 16 the bone column is always NULL. An air value of 9999 writes
                    ' NULL for the air column as well.
                    If mseaODLimAereo120 <> 9999 Then
                        mSQL = mSQL & "%" & mseaODLimAereo120 & "," & "NULL)"
                    Else
                        ' Example: mseaODLimAereo120 = 9999 gives frequency 12 with both threshold
                        ' columns NULL. Any other value, 0 included, gives that number with a NULL
                        ' bone column.
                        mSQL = mSQL & "NULL,NULL)"
                    End If
                Case 10
                    mSQL = mSQL & "#" & "16" & ","
                    If mseaODLimAereo160 <> 9999 Then
                        mSQL = mSQL & "%" & mseaODLimAereo160 & "," & "NULL)"
                    Else
                        mSQL = mSQL & "NULL,NULL)"
                    End If
                ' Cases 11 to 20 repeat cases 1 to 10 with the OE fields, and ear code 2 was
                ' already appended above. A change to one half needs the same change in the other.
                Case 11
                    mSQL = mSQL & "#" & "0,25" & ","
                    mSQL = mSQL & "%" & mseaOELimAereo025 & "," & "NULL)"
                Case 12
                    mSQL = mSQL & "#" & "0,5" & ","
                    mSQL = mSQL & "%" & mseaOELimAereo05 & ","
                    mSQL = mSQL & "%" & mseaOELimOsseo05 & ")"
                Case 13
                    mSQL = mSQL & "#" & "1" & ","
                    mSQL = mSQL & "%" & mseaOELimAereo10 & ","
                    mSQL = mSQL & "%" & mseaOELimOsseo10 & ")"
                Case 14
                    mSQL = mSQL & "#" & "2" & ","
                    mSQL = mSQL & "%" & mseaOELimAereo20 & ","
                    mSQL = mSQL & "%" & mseaOELimOsseo20 & ")"
                Case 15
                    mSQL = mSQL & "#" & "3" & ","
                    mSQL = mSQL & "%" & mseaOELimAereo30 & ","
                    mSQL = mSQL & "%" & mseaOELimOsseo30 & ")"
                Case 16
                    mSQL = mSQL & "#" & "4" & ","
                    mSQL = mSQL & "%" & mseaOELimAereo40 & ","
                    mSQL = mSQL & "%" & mseaOELimOsseo40 & ")"
                Case 17
                    mSQL = mSQL & "#" & "6" & ","
                    mSQL = mSQL & "%" & mseaOELimAereo60 & ","
                    mSQL = mSQL & "%" & mseaOELimOsseo60 & ")"
                Case 18
                    mSQL = mSQL & "#" & "8" & ","
                    mSQL = mSQL & "%" & mseaOELimAereo80 & "," & "NULL)"
                Case 19
                    mSQL = mSQL & "#" & "12" & ","
                    If mseaOELimAereo120 <> 9999 Then
                        mSQL = mSQL & "%" & mseaOELimAereo120 & "," & "NULL)"
                    Else
                        mSQL = mSQL & "NULL,NULL)"
                    End If
                ' Same 9999 rule as case 10, applied to the OE value at 16.
                Case 20
                    mSQL = mSQL & "#" & "16" & ","
                    If mseaOELimAereo160 <> 9999 Then
                        mSQL = mSQL & "%" & mseaOELimAereo160 & "," & "NULL)"
                    Else
                        mSQL = mSQL & "NULL,NULL)"
                    End If
            End Select

            ' The statement is written with type markers: % before integers, $[ ] around text, @
            ' before the date and # before decimals. It is handed to CR_Traduz, and only the text
            ' in CR_SQLGerado is executed. If translation fails, the generated text is shown with
            ' error 1019.
            With CR77Lib.oSQL

                ' On success, CR_Traduz makes the statement to run available in CR_SQLGerado. A
                ' False result is not a runtime error, so it skips the retry offered by the
                ' handler.
                If .CR_Traduz(mSQL, False) Then
                    ' Each row is executed as soon as it is built, and this method opens no
                    ' transaction. If row n fails, rows 1 to n-1 are already in the table,
                    ' whatever the handler decides.
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    ' The loop ends at once with mRetorno = 2, and the rows already inserted by
                    ' this call stay in the table.
                    CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: SalvaAudioImp", 0)
                    mRetorno = 2
                    Exit Sub

                End If

            End With
        Next

        ' Reached only after indice passes 20. So 0 means all 20 INSERTs ran, in one pass or
        ' across retries.
        mRetorno = 0

' Common exit. The handler resumes here after setting mRetorno = 2, which also clears the pending
' error.
Ignora:
        Exit Sub

Erro_Renamed:
        ' CR_ExibeErros shows the error and returns a choice. Only 4 is handled; every other
        ' result falls through to the failure path below.
        Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: SalvaAudioImp", 0)

            ' A CR_ExibeErros result of 4 resumes the loop at the row that failed. Any other result
            ' ends with mRetorno = 2.
            Case 4
                Resume Reexecuta

        End Select

        ' Rows inserted before the error stay in the table. Calling SalvaAudioImp again without
        ' ExcluiAudioImp inserts all 20 rows once more.
        mRetorno = 2
        Resume Ignora
    End Sub

    ''' <summary>
    ''' False limits MontaSet to the single date in DataExame. Assigning BDConexao sets this back to
    ''' True, so set it afterwards.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal pValue As Boolean)
            ' Only MontaSet reads this, when it picks between the date filter and the descending
            ' order.
            mTotalSet = pValue
        End Set
    End Property
    ''' <summary>
    ''' Stored in mTipoBanco. MontaSet and BuscaChave refuse to run while it still holds -1.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal pValue As Short)
            ' Any value other than -1 lets MontaSet and BuscaChave proceed.
            mTipoBanco = pValue
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal pValue As Short)
            mOrdemSet = pValue
        End Set
    End Property
    ''' <summary>
    ''' Preconditions: BDConexao, BDClasse and CodEmpresa must be set first. The first matching row
    ''' is copied into the properties. mRetorno is 0 when a row was loaded, 1 when none matched, and
    ''' 2 on error.
    ''' </summary>
    Public Sub MontaSet()
        ' Errors go to Erro_Renamed, which reports them and sets mRetorno = 2 without retrying.
        On Error GoTo Erro_Renamed
        Dim mSQL As String = ""


        ' With no connection, the method reports 1002 and stops before touching mDSet. The
        ' previous recordset and the loaded properties stay as they were.
        If mCnx Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub

        End If
        ' -1 is the initial value of mTipoBanco, meaning BDClasse was never assigned.
        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub

        End If

        ' Drops the previous recordset first, so the rows of an earlier MontaSet can no longer be
        ' reached through LeProximo, even if this call fails.
        mDSet = Nothing

        mDSet = New Recordset
        ' The join to EXAME_MEDICO supplies exmDenominacao. The join to EMPRESA_DESCRITOR keeps
        ' only exam codes linked to CodEmpresa. A record whose exam is not linked to CodEmpresa is
        ' not returned even when person and exam code match.
        mSQL = "SELECT AUD.*,EX.exmDenominacao "
        mSQL = mSQL & " FROM SAU_EXAME_AUDIOMETRICO AUD, "
        mSQL = mSQL & " EXAME_MEDICO EX, EMPRESA_DESCRITOR ED"
        ' The tables are joined by commas, so these WHERE conditions are the join conditions.
        ' Removing one of them turns the query into a cross product of the remaining tables.
        mSQL = mSQL & " WHERE AUD.seaCodExameMedico=EX.exmCodExameMedico"
        mSQL = mSQL & " AND EX.exmCodEmpresa=ED.dcrCodEmpExMed"
        mSQL = mSQL & " AND ED.dcrCodEmpresa= $[" & mCodEmpresa & "]"

        ' Person and exam code narrow the joined rows to one key pair. When TotalSet is True, only
        ' the date is left open.
        mSQL = mSQL & " AND seaCodPessoa = %" & mseaCodPessoa
        mSQL = mSQL & " AND seaCodExameMedico =$[" & mseaCodExameMedico & "]"


        ' With mTotalSet False, exactly the record for DataExame is read. With it True, all dates
        ' are read, newest first, for stepping with LeProximo.
        If Not mTotalSet Then
            ' The False branch adds no ORDER BY and the True branch adds no date filter, so the
            ' two modes differ in both filter and order.
            mSQL = mSQL & " AND seaDataExame = @" & mseaDataExame
        Else
            mSQL = mSQL & " ORDER BY seaDataExame DESC"
        End If

        With CR77Lib.oSQL

            If .CR_Traduz(mSQL, False) Then
                ' Connection.Execute returns a forward-only, read-only recordset. LeProximo can
                ' only move ahead through it, and rereading an earlier date takes another
                ' MontaSet.
                mDSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                ' Reports 1019 with the generated text, then leaves through Fim with mRetorno = 2
                ' and without loading any row.
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                GoTo Fim
            End If

        End With

        ' With no rows the properties keep whatever they held before. Only mRetorno = 1 tells the
        ' caller.
        If mDSet.EOF Then
            mRetorno = 1
            GoTo Fim

        End If

        ' Loads the first row, which is the newest date when TotalSet is True. sMoveDados sets
        ' mRetorno to 0, or to 2 if a column fails.
        Call sMoveDados()

Fim:
        Exit Sub

Erro_Renamed:
        ' No retry. The method ends with mRetorno = 2.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)

        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Looks up the record with the current person, exam code and date. It sets mChaveExiste, which
    ''' Salva uses to choose INSERT or UPDATE, and mBuscaChave, which Salva requires. Call it again
    ''' after changing any key property.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        ' Errors go to Erro_Renamed, which clears the result and mBuscaChave and then closes the
        ' recordset at Fim.
        On Error GoTo Erro_Renamed
        Dim mSQL As String = ""

        ' Resetting mBuscaChave first means any early exit or error leaves Salva blocked, so Salva
        ' cannot act on an older lookup. mChaveExiste keeps its previous value until a lookup
        ' completes.
        mBuscaChave = False
        BuscaChave = False

        ' Without a connection or BDClasse the method leaves both flags False, so a later Salva
        ' stops with error 1024.
        If mCnx Is Nothing Then
            ' Reports 1002 and returns False. mRetorno is left unchanged.
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function

        End If
        If mTipoBanco = -1 Then
            CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function

        End If

        ' Only whether a row exists is used; none of the returned columns is read.
        mSQL = "SELECT * FROM SAU_EXAME_AUDIOMETRICO"
        mSQL = mSQL & " WHERE seaCodPessoa = %" & mseaCodPessoa
        mSQL = mSQL & " AND seaCodExameMedico =$[" & mseaCodExameMedico & "]"
        ' Unlike MontaSet, there is no join to EXAME_MEDICO and no company filter, so this lookup
        ' can find a record that MontaSet would not return.
        mSQL = mSQL & " AND seaDataExame = @" & mseaDataExame

        ' Starts as Nothing. The cleanup at Fim checks for that, because a translation failure, or
        ' an error before Execute, reaches Fim with no recordset.
        Dim mRSet As Recordset

        With CR77Lib.oSQL

            If .CR_Traduz(mSQL, False) Then
                ' The recordset is local and is closed at Fim. mDSet is left as MontaSet set it.
                mRSet = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                ' A translation failure returns False with mBuscaChave also False, so it cannot be
                ' mistaken for a completed lookup that found nothing.
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo Fim
            End If

        End With

        ' mChaveExiste holds the outcome of the lookup that Salva acts on.
        If mRSet.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Set only after the EOF test, so True means the lookup finished and mChaveExiste is
        ' current.
        mBuscaChave = True

Fim:
        ' The handler resumes at Fim, so the recordset is closed and its reference dropped on every
        ' path, errors included.
        If Not mRSet Is Nothing AndAlso mRSet.State = ObjectStateEnum.adStateOpen Then mRSet.Close()
        mRSet = Nothing
        Exit Function

Erro_Renamed:
        ' Reports the error. Both flags are then cleared, and Resume Fim closes the recordset.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)

        mBuscaChave = False
        BuscaChave = False
        Resume Fim

    End Function
    ''' <summary>
    ''' Inserts or updates the record keyed by person, exam code and date. If the key is absent,
    ''' pModo 1 or -1 inserts and any other value raises error 45. If the key is present, any pModo
    ''' except 1 updates, and pModo 1 raises error 15. So -1 means insert or update, whichever
    ''' applies. BuscaChave must run first.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        ' Errors go to Erro_Renamed. There, CR_ExibeErros can send control back to Reexecuta to
        ' rebuild and rerun the chosen statements.
        On Error GoTo Erro_Renamed
        Dim mSQL As String = ""


        ' Salva uses the flags left by the last BuscaChave and does no lookup of its own. If a key
        ' property changes after BuscaChave, the insert-or-update choice can be stale.
        If Not mBuscaChave Then
            ' Without a completed BuscaChave nothing is written: 1024 is reported and mRetorno is
            ' 2.
            CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            GoTo Fim

        End If

        ' 1 selects the INSERT branch and 0 the two UPDATEs. It is decided once per call and kept
        ' across retries.
        Dim mTipoOper As Short

        If Not mChaveExiste Then
            ' Examples: key absent with pModo 1 or -1 inserts. Key absent with pModo 0 reports 45
            ' and writes nothing.
            If pModo = 1 Or pModo = -1 Then
                mTipoOper = 1
            Else
                CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                GoTo Fim

            End If
        Else
            ' Examples: key present with pModo 0, -1 or any value other than 1 updates. Key
            ' present with pModo 1 reports 15 and writes nothing.
            If pModo <> 1 Then
                mTipoOper = 0
            Else
                CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                GoTo Fim

            End If
        End If

' Reexecuta comes after the mode check, so a retry keeps the mTipoOper chosen here and does not
' repeat the checks.
Reexecuta:
        If mTipoOper = 1 Then
            ' The column list and the VALUES list must match one to one and in the same order. A
            ' new column needs its value at the same position below, or values land in the wrong
            ' columns.
            mSQL = "INSERT INTO SAU_EXAME_AUDIOMETRICO("
            ' The key columns come first, and the VALUES list below starts with the same three in
            ' the same order.
            mSQL = mSQL & "seaCodPessoa,"
            mSQL = mSQL & "seaCodExameMedico,"
            mSQL = mSQL & "seaDataExame,"
            mSQL = mSQL & "seaExmAudRefODNA,"
            mSQL = mSQL & "seaExmAudRefOENA,"
            mSQL = mSQL & "seaExmAudRefODOcup,"
            mSQL = mSQL & "seaExmAudRefOEOcup,"
            mSQL = mSQL & "seaExmAudSeqODNAEA,"
            mSQL = mSQL & "seaExmAudSeqOENAEA,"
            mSQL = mSQL & "seaExmAudSeqODOcup,"
            mSQL = mSQL & "seaExmAudSeqOEOcup,"
            mSQL = mSQL & "seaHoraExame,"
            mSQL = mSQL & "seaCodAudiometro,"
            mSQL = mSQL & "seaMeatoscopia,"
            mSQL = mSQL & "seaCabineAcustica,"
            ' The main thresholds 025 to 80 for each ear and conduction go here. The 120 and 160
            ' columns come later, after seaTempoRepouso.
            mSQL = mSQL & "seaODLimAereo025,"
            mSQL = mSQL & "seaODLimAereo05,"
            mSQL = mSQL & "seaODLimAereo10,"
            mSQL = mSQL & "seaODLimAereo20,"
            mSQL = mSQL & "seaODLimAereo30,"
            mSQL = mSQL & "seaODLimAereo40,"
            mSQL = mSQL & "seaODLimAereo60,"
            mSQL = mSQL & "seaODLimAereo80,"
            mSQL = mSQL & "seaODLimOsseo025,"
            mSQL = mSQL & "seaODLimOsseo05,"
            mSQL = mSQL & "seaODLimOsseo10,"
            mSQL = mSQL & "seaODLimOsseo20,"
            mSQL = mSQL & "seaODLimOsseo30,"
            mSQL = mSQL & "seaODLimOsseo40,"
            mSQL = mSQL & "seaODLimOsseo60,"
            mSQL = mSQL & "seaODLimOsseo80,"
            mSQL = mSQL & "seaOELimAereo025,"
            mSQL = mSQL & "seaOELimAereo05,"
            mSQL = mSQL & "seaOELimAereo10,"
            mSQL = mSQL & "seaOELimAereo20,"
            mSQL = mSQL & "seaOELimAereo30,"
            mSQL = mSQL & "seaOELimAereo40,"
            mSQL = mSQL & "seaOELimAereo60,"
            mSQL = mSQL & "seaOELimAereo80,"
            mSQL = mSQL & "seaOELimOsseo025,"
            mSQL = mSQL & "seaOELimOsseo05,"
            mSQL = mSQL & "seaOELimOsseo10,"
            mSQL = mSQL & "seaOELimOsseo20,"
            mSQL = mSQL & "seaOELimOsseo30,"
            mSQL = mSQL & "seaOELimOsseo40,"
            mSQL = mSQL & "seaOELimOsseo60,"
            mSQL = mSQL & "seaOELimOsseo80,"
            mSQL = mSQL & "seaODIntExameAtual,"
            mSQL = mSQL & "seaODIntExameSequencial,"
            mSQL = mSQL & "seaODExameOcupacional,"
            mSQL = mSQL & "seaOEIntExameAtual,"
            mSQL = mSQL & "seaOEIntExameSequencial,"
            mSQL = mSQL & "seaOEExameOcupacional,"
            mSQL = mSQL & "seaDadosAdicionais,"
            mSQL = mSQL & "seaCodMedico,"
            mSQL = mSQL & "seaTempoRepouso,"
            ' The eight 120 and 160 columns sit between seaTempoRepouso and the M group. Their
            ' values appear at the matching place, right after TempoRepouso in the VALUES list.
            mSQL = mSQL & "seaODLimAereo120,"
            mSQL = mSQL & "seaODLimAereo160,"
            mSQL = mSQL & "seaODLimOsseo120,"
            mSQL = mSQL & "seaODLimOsseo160,"
            mSQL = mSQL & "seaOELimAereo120,"
            mSQL = mSQL & "seaOELimAereo160,"
            mSQL = mSQL & "seaOELimOsseo120,"
            mSQL = mSQL & "seaOELimOsseo160,"
            ' Eighty M and A columns in this order: OD air M, OD air A, OD bone M, OD bone A, then
            ' the same four blocks for OE. The values below follow the same order.
            mSQL = mSQL & "seaODLimAereoM025,"
            mSQL = mSQL & "seaODLimAereoM05,"
            mSQL = mSQL & "seaODLimAereoM10,"
            mSQL = mSQL & "seaODLimAereoM20,"
            mSQL = mSQL & "seaODLimAereoM30,"
            mSQL = mSQL & "seaODLimAereoM40,"
            mSQL = mSQL & "seaODLimAereoM60,"
            mSQL = mSQL & "seaODLimAereoM80,"
            mSQL = mSQL & "seaODLimAereoM120,"
            mSQL = mSQL & "seaODLimAereoM160,"
            mSQL = mSQL & "seaODLimAereoA025,"
            mSQL = mSQL & "seaODLimAereoA05,"
            mSQL = mSQL & "seaODLimAereoA10,"
            mSQL = mSQL & "seaODLimAereoA20,"
            mSQL = mSQL & "seaODLimAereoA30,"
            mSQL = mSQL & "seaODLimAereoA40,"
            mSQL = mSQL & "seaODLimAereoA60,"
            mSQL = mSQL & "seaODLimAereoA80,"
            mSQL = mSQL & "seaODLimAereoA120,"
            mSQL = mSQL & "seaODLimAereoA160,"
            mSQL = mSQL & "seaODLimOsseoM025,"
            mSQL = mSQL & "seaODLimOsseoM05,"
            mSQL = mSQL & "seaODLimOsseoM10,"
            mSQL = mSQL & "seaODLimOsseoM20,"
            mSQL = mSQL & "seaODLimOsseoM30,"
            mSQL = mSQL & "seaODLimOsseoM40,"
            mSQL = mSQL & "seaODLimOsseoM60,"
            mSQL = mSQL & "seaODLimOsseoM80,"
            mSQL = mSQL & "seaODLimOsseoM120,"
            mSQL = mSQL & "seaODLimOsseoM160,"
            mSQL = mSQL & "seaODLimOsseoA025,"
            mSQL = mSQL & "seaODLimOsseoA05,"
            mSQL = mSQL & "seaODLimOsseoA10,"
            mSQL = mSQL & "seaODLimOsseoA20,"
            mSQL = mSQL & "seaODLimOsseoA30,"
            mSQL = mSQL & "seaODLimOsseoA40,"
            mSQL = mSQL & "seaODLimOsseoA60,"
            mSQL = mSQL & "seaODLimOsseoA80,"
            mSQL = mSQL & "seaODLimOsseoA120,"
            mSQL = mSQL & "seaODLimOsseoA160,"
            mSQL = mSQL & "seaOELimAereoM025,"
            mSQL = mSQL & "seaOELimAereoM05,"
            mSQL = mSQL & "seaOELimAereoM10,"
            mSQL = mSQL & "seaOELimAereoM20,"
            mSQL = mSQL & "seaOELimAereoM30,"
            mSQL = mSQL & "seaOELimAereoM40,"
            mSQL = mSQL & "seaOELimAereoM60,"
            mSQL = mSQL & "seaOELimAereoM80,"
            mSQL = mSQL & "seaOELimAereoM120,"
            mSQL = mSQL & "seaOELimAereoM160,"
            mSQL = mSQL & "seaOELimAereoA025,"
            mSQL = mSQL & "seaOELimAereoA05,"
            mSQL = mSQL & "seaOELimAereoA10,"
            mSQL = mSQL & "seaOELimAereoA20,"
            mSQL = mSQL & "seaOELimAereoA30,"
            mSQL = mSQL & "seaOELimAereoA40,"
            mSQL = mSQL & "seaOELimAereoA60,"
            mSQL = mSQL & "seaOELimAereoA80,"
            mSQL = mSQL & "seaOELimAereoA120,"
            mSQL = mSQL & "seaOELimAereoA160,"
            mSQL = mSQL & "seaOELimOsseoM025,"
            mSQL = mSQL & "seaOELimOsseoM05,"
            mSQL = mSQL & "seaOELimOsseoM10,"
            mSQL = mSQL & "seaOELimOsseoM20,"
            mSQL = mSQL & "seaOELimOsseoM30,"
            mSQL = mSQL & "seaOELimOsseoM40,"
            mSQL = mSQL & "seaOELimOsseoM60,"
            mSQL = mSQL & "seaOELimOsseoM80,"
            mSQL = mSQL & "seaOELimOsseoM120,"
            mSQL = mSQL & "seaOELimOsseoM160,"
            mSQL = mSQL & "seaOELimOsseoA025,"
            mSQL = mSQL & "seaOELimOsseoA05,"
            mSQL = mSQL & "seaOELimOsseoA10,"
            mSQL = mSQL & "seaOELimOsseoA20,"
            mSQL = mSQL & "seaOELimOsseoA30,"
            mSQL = mSQL & "seaOELimOsseoA40,"
            mSQL = mSQL & "seaOELimOsseoA60,"
            mSQL = mSQL & "seaOELimOsseoA80,"
            mSQL = mSQL & "seaOELimOsseoA120,"
            mSQL = mSQL & "seaOELimOsseoA160,"
            mSQL = mSQL & "seaMeatoscopia1,"
            mSQL = mSQL & "seaDadosAdicionais1,"
            mSQL = mSQL & "seaDadosAdicionais2,"
            ' This closes the column list. The VALUES list must end with the matching
            ' DadosAdicionais3.
            mSQL = mSQL & "seaDadosAdicionais3)"
            mSQL = mSQL & " VALUES ("
            ' The values start in column order: person, exam code, then the date handled just
            ' below.
            mSQL = mSQL & "%" & mseaCodPessoa & ","
            mSQL = mSQL & "$[" & mseaCodExameMedico & "],"
            ' A blank or empty DataExame inserts a NULL date. The key clauses in BuscaChave, the
            ' UPDATE and Exclui always append the value after "@" without this check.
            If Trim(mseaDataExame) = "" Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "@" & mseaDataExame & ","
            End If
            ' Reference and sequence values follow as plain % integers, eight of them, in the same
            ' order as their columns.
            mSQL = mSQL & "%" & mseaExmAudRefODNA & ","
            mSQL = mSQL & "%" & mseaExmAudRefOENA & ","
            mSQL = mSQL & "%" & mseaExmAudRefODOcup & ","
            mSQL = mSQL & "%" & mseaExmAudRefOEOcup & ","
            mSQL = mSQL & "%" & mseaExmAudSeqODNAEA & ","
            mSQL = mSQL & "%" & mseaExmAudSeqOENAEA & ","
            mSQL = mSQL & "%" & mseaExmAudSeqODOcup & ","
            mSQL = mSQL & "%" & mseaExmAudSeqOEOcup & ","
            ' Text values are wrapped in $[ ].
            mSQL = mSQL & "$[" & mseaHoraExame & "],"
            mSQL = mSQL & "$[" & mseaCodAudiometro & "],"
            mSQL = mSQL & "$[" & mseaMeatoscopia & "],"
            mSQL = mSQL & "%" & mseaCabineAcustica & ","
            ' 9999 marks a blank threshold in memory. sMoveDados loads a NULL column as 9999, and
            ' this write turns it back into NULL. For example, a blank 0,25 air threshold is held
            ' as 9999 and stored as NULL, never as the number.
            If mseaODLimAereo025 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimAereo025 & ","
            End If
            If mseaODLimAereo05 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimAereo05 & ","
            End If
            If mseaODLimAereo10 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimAereo10 & ","
            End If
            If mseaODLimAereo20 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimAereo20 & ","
            End If
            If mseaODLimAereo30 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimAereo30 & ","
            End If
            If mseaODLimAereo40 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimAereo40 & ","
            End If
            If mseaODLimAereo60 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimAereo60 & ","
            End If
            If mseaODLimAereo80 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimAereo80 & ","
            End If
            If mseaODLimOsseo025 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimOsseo025 & ","
            End If
            If mseaODLimOsseo05 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimOsseo05 & ","
            End If
            If mseaODLimOsseo10 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimOsseo10 & ","
            End If
            If mseaODLimOsseo20 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimOsseo20 & ","
            End If
            If mseaODLimOsseo30 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimOsseo30 & ","
            End If
            If mseaODLimOsseo40 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimOsseo40 & ","
            End If
            If mseaODLimOsseo60 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimOsseo60 & ","
            End If
            If mseaODLimOsseo80 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimOsseo80 & ","
            End If
            If mseaOELimAereo025 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimAereo025 & ","
            End If
            If mseaOELimAereo05 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimAereo05 & ","
            End If
            If mseaOELimAereo10 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimAereo10 & ","
            End If
            If mseaOELimAereo20 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimAereo20 & ","
            End If
            If mseaOELimAereo30 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimAereo30 & ","
            End If
            If mseaOELimAereo40 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimAereo40 & ","
            End If
            If mseaOELimAereo60 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimAereo60 & ","
            End If
            If mseaOELimAereo80 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimAereo80 & ","
            End If
            If mseaOELimOsseo025 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimOsseo025 & ","
            End If
            If mseaOELimOsseo05 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimOsseo05 & ","
            End If
            If mseaOELimOsseo10 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimOsseo10 & ","
            End If
            If mseaOELimOsseo20 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimOsseo20 & ","
            End If
            If mseaOELimOsseo30 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimOsseo30 & ","
            End If
            If mseaOELimOsseo40 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimOsseo40 & ","
            End If
            If mseaOELimOsseo60 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimOsseo60 & ","
            End If
            If mseaOELimOsseo80 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimOsseo80 & ","
            End If
            ' After the per-ear thresholds come the text and number values, from
            ' seaODIntExameAtual through seaOEExameOcupacional, in column order.
            mSQL = mSQL & "$[" & mseaODIntExameAtual & "],"
            mSQL = mSQL & "$[" & mseaODIntExameSequencial & "],"
            mSQL = mSQL & "%" & mseaODExameOcupacional & ","
            mSQL = mSQL & "$[" & mseaOEIntExameAtual & "],"
            mSQL = mSQL & "$[" & mseaOEIntExameSequencial & "],"
            mSQL = mSQL & "%" & mseaOEExameOcupacional & ","
            mSQL = mSQL & "$[" & mseaDadosAdicionais & "],"
            ' CodMedico comes next, then TempoRepouso with the # marker, matching seaCodMedico and
            ' seaTempoRepouso in the list.
            mSQL = mSQL & "%" & mseaCodMedico & ","
            mSQL = mSQL & "#" & mseaTempoRepouso & ","
            ' The 120 and 160 values use the same 9999-to-NULL rule as the other main thresholds.
            If mseaODLimAereo120 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimAereo120 & ","
            End If
            If mseaODLimAereo160 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimAereo160 & ","
            End If
            If mseaODLimOsseo120 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimOsseo120 & ","
            End If
            If mseaODLimOsseo160 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaODLimOsseo160 & ","
            End If
            If mseaOELimAereo120 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimAereo120 & ","
            End If
            If mseaOELimAereo160 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimAereo160 & ","
            End If
            If mseaOELimOsseo120 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimOsseo120 & ","
            End If
            If mseaOELimOsseo160 = 9999 Then
                mSQL = mSQL & "NULL,"
            Else
                mSQL = mSQL & "%" & mseaOELimOsseo160 & ","
            End If

            ' The M and A columns have no 9999 marker. sMoveDados loads NULL as 0 and they are
            ' written back as numbers, so a blank value that is read and saved again is stored as
            ' 0.
            mSQL = mSQL & "%" & mseaODLimAereoM025 & ","
            mSQL = mSQL & "%" & mseaODLimAereoM05 & ","
            mSQL = mSQL & "%" & mseaODLimAereoM10 & ","
            mSQL = mSQL & "%" & mseaODLimAereoM20 & ","
            mSQL = mSQL & "%" & mseaODLimAereoM30 & ","
            mSQL = mSQL & "%" & mseaODLimAereoM40 & ","
            mSQL = mSQL & "%" & mseaODLimAereoM60 & ","
            mSQL = mSQL & "%" & mseaODLimAereoM80 & ","
            mSQL = mSQL & "%" & mseaODLimAereoM120 & ","
            mSQL = mSQL & "%" & mseaODLimAereoM160 & ","
            mSQL = mSQL & "%" & mseaODLimAereoA025 & ","
            mSQL = mSQL & "%" & mseaODLimAereoA05 & ","
            mSQL = mSQL & "%" & mseaODLimAereoA10 & ","
            mSQL = mSQL & "%" & mseaODLimAereoA20 & ","
            mSQL = mSQL & "%" & mseaODLimAereoA30 & ","
            mSQL = mSQL & "%" & mseaODLimAereoA40 & ","
            mSQL = mSQL & "%" & mseaODLimAereoA60 & ","
            mSQL = mSQL & "%" & mseaODLimAereoA80 & ","
            mSQL = mSQL & "%" & mseaODLimAereoA120 & ","
            mSQL = mSQL & "%" & mseaODLimAereoA160 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoM025 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoM05 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoM10 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoM20 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoM30 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoM40 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoM60 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoM80 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoM120 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoM160 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoA025 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoA05 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoA10 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoA20 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoA30 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoA40 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoA60 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoA80 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoA120 & ","
            mSQL = mSQL & "%" & mseaODLimOsseoA160 & ","
            mSQL = mSQL & "%" & mseaOELimAereoM025 & ","
            mSQL = mSQL & "%" & mseaOELimAereoM05 & ","
            mSQL = mSQL & "%" & mseaOELimAereoM10 & ","
            mSQL = mSQL & "%" & mseaOELimAereoM20 & ","
            mSQL = mSQL & "%" & mseaOELimAereoM30 & ","
            mSQL = mSQL & "%" & mseaOELimAereoM40 & ","
            mSQL = mSQL & "%" & mseaOELimAereoM60 & ","
            mSQL = mSQL & "%" & mseaOELimAereoM80 & ","
            mSQL = mSQL & "%" & mseaOELimAereoM120 & ","
            mSQL = mSQL & "%" & mseaOELimAereoM160 & ","
            mSQL = mSQL & "%" & mseaOELimAereoA025 & ","
            mSQL = mSQL & "%" & mseaOELimAereoA05 & ","
            mSQL = mSQL & "%" & mseaOELimAereoA10 & ","
            mSQL = mSQL & "%" & mseaOELimAereoA20 & ","
            mSQL = mSQL & "%" & mseaOELimAereoA30 & ","
            mSQL = mSQL & "%" & mseaOELimAereoA40 & ","
            mSQL = mSQL & "%" & mseaOELimAereoA60 & ","
            mSQL = mSQL & "%" & mseaOELimAereoA80 & ","
            mSQL = mSQL & "%" & mseaOELimAereoA120 & ","
            mSQL = mSQL & "%" & mseaOELimAereoA160 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoM025 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoM05 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoM10 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoM20 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoM30 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoM40 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoM60 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoM80 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoM120 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoM160 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoA025 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoA05 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoA10 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoA20 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoA30 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoA40 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoA60 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoA80 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoA120 & ","
            mSQL = mSQL & "%" & mseaOELimOsseoA160 & ","
            ' The last four text values, in the order of the last four columns.
            mSQL = mSQL & "$[" & mseaMeatoscopia1 & "],"
            mSQL = mSQL & "$[" & mseaDadosAdicionais1 & "],"
            mSQL = mSQL & "$[" & mseaDadosAdicionais2 & "],"
            mSQL = mSQL & "$[" & mseaDadosAdicionais3 & "])"

            With CR77Lib.oSQL

                If .CR_Traduz(mSQL, False) Then
                    ' mChaveExiste is not updated after a successful INSERT. Calling Salva again
                    ' on the same object without a new BuscaChave still takes the INSERT branch.
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    ' On a translation failure nothing was inserted. mRetorno is 2 and the method
                    ' exits without going through the handler.
                    CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                    mRetorno = 2
                    Exit Sub

                End If

            End With

        Else

            ' The first UPDATE covers everything except the key columns and the M and A groups.
            ' The key columns are never rewritten; changing CodPessoa, CodExameMedico or DataExame
            ' makes the WHERE clause address a different row.
            mSQL = "UPDATE SAU_EXAME_AUDIOMETRICO SET "
            ' The SET list starts with the reference and sequence values. None of the three key
            ' columns appears in it.
            mSQL = mSQL & "seaExmAudRefODNA = %" & mseaExmAudRefODNA & ","
            mSQL = mSQL & "seaExmAudRefOENA = %" & mseaExmAudRefOENA & ","
            mSQL = mSQL & "seaExmAudRefODOcup = %" & mseaExmAudRefODOcup & ","
            mSQL = mSQL & "seaExmAudRefOEOcup = %" & mseaExmAudRefOEOcup & ","
            mSQL = mSQL & "seaExmAudSeqODNAEA = %" & mseaExmAudSeqODNAEA & ","
            mSQL = mSQL & "seaExmAudSeqOENAEA = %" & mseaExmAudSeqOENAEA & ","
            mSQL = mSQL & "seaExmAudSeqODOcup = %" & mseaExmAudSeqODOcup & ","
            mSQL = mSQL & "seaExmAudSeqOEOcup = %" & mseaExmAudSeqOEOcup & ","
            mSQL = mSQL & "seaHoraExame =$[" & mseaHoraExame & "],"
            mSQL = mSQL & "seaCodAudiometro =$[" & mseaCodAudiometro & "],"
            mSQL = mSQL & "seaMeatoscopia =$[" & mseaMeatoscopia & "],"
            mSQL = mSQL & "seaCabineAcustica = %" & mseaCabineAcustica & ","
            ' Example: with mseaODLimAereo025 = 9999 this appends seaODLimAereo025 = NULL, and
            ' with 35 it appends seaODLimAereo025 = %35.
            If mseaODLimAereo025 = 9999 Then
                mSQL = mSQL & "seaODLimAereo025 = NULL,"
            Else
                mSQL = mSQL & "seaODLimAereo025 = %" & mseaODLimAereo025 & ","
            End If
            If mseaODLimAereo05 = 9999 Then
                mSQL = mSQL & "seaODLimAereo05 = NULL,"
            Else
                mSQL = mSQL & "seaODLimAereo05 = %" & mseaODLimAereo05 & ","
            End If
            If mseaODLimAereo10 = 9999 Then
                mSQL = mSQL & "seaODLimAereo10 = NULL,"
            Else
                mSQL = mSQL & "seaODLimAereo10 = %" & mseaODLimAereo10 & ","
            End If
            If mseaODLimAereo20 = 9999 Then
                mSQL = mSQL & "seaODLimAereo20 = NULL,"
            Else
                mSQL = mSQL & "seaODLimAereo20 = %" & mseaODLimAereo20 & ","
            End If
            If mseaODLimAereo30 = 9999 Then
                mSQL = mSQL & "seaODLimAereo30 = NULL,"
            Else
                mSQL = mSQL & "seaODLimAereo30 = %" & mseaODLimAereo30 & ","
            End If
            If mseaODLimAereo40 = 9999 Then
                mSQL = mSQL & "seaODLimAereo40 = NULL,"
            Else
                mSQL = mSQL & "seaODLimAereo40 = %" & mseaODLimAereo40 & ","
            End If
            If mseaODLimAereo60 = 9999 Then
                mSQL = mSQL & "seaODLimAereo60 = NULL,"
            Else
                mSQL = mSQL & "seaODLimAereo60 = %" & mseaODLimAereo60 & ","
            End If
            If mseaODLimAereo80 = 9999 Then
                mSQL = mSQL & "seaODLimAereo80 = NULL,"
            Else
                mSQL = mSQL & "seaODLimAereo80 = %" & mseaODLimAereo80 & ","
            End If
            If mseaODLimOsseo025 = 9999 Then
                mSQL = mSQL & "seaODLimOsseo025 = NULL,"
            Else
                mSQL = mSQL & "seaODLimOsseo025 = %" & mseaODLimOsseo025 & ","
            End If
            If mseaODLimOsseo05 = 9999 Then
                mSQL = mSQL & "seaODLimOsseo05 = NULL,"
            Else
                mSQL = mSQL & "seaODLimOsseo05 = %" & mseaODLimOsseo05 & ","
            End If
            If mseaODLimOsseo10 = 9999 Then
                mSQL = mSQL & "seaODLimOsseo10 = NULL,"
            Else
                mSQL = mSQL & "seaODLimOsseo10 = %" & mseaODLimOsseo10 & ","
            End If
            If mseaODLimOsseo20 = 9999 Then
                mSQL = mSQL & "seaODLimOsseo20 = NULL,"
            Else
                mSQL = mSQL & "seaODLimOsseo20 = %" & mseaODLimOsseo20 & ","
            End If
            If mseaODLimOsseo30 = 9999 Then
                mSQL = mSQL & "seaODLimOsseo30 = NULL,"
            Else
                mSQL = mSQL & "seaODLimOsseo30 = %" & mseaODLimOsseo30 & ","
            End If
            If mseaODLimOsseo40 = 9999 Then
                mSQL = mSQL & "seaODLimOsseo40 = NULL,"
            Else
                mSQL = mSQL & "seaODLimOsseo40 = %" & mseaODLimOsseo40 & ","
            End If
            If mseaODLimOsseo60 = 9999 Then
                mSQL = mSQL & "seaODLimOsseo60 = NULL,"
            Else
                mSQL = mSQL & "seaODLimOsseo60 = %" & mseaODLimOsseo60 & ","
            End If
            If mseaODLimOsseo80 = 9999 Then
                mSQL = mSQL & "seaODLimOsseo80 = NULL,"
            Else
                mSQL = mSQL & "seaODLimOsseo80 = %" & mseaODLimOsseo80 & ","
            End If
            If mseaOELimAereo025 = 9999 Then
                mSQL = mSQL & "seaOELimAereo025 = NULL,"
            Else
                mSQL = mSQL & "seaOELimAereo025 = %" & mseaOELimAereo025 & ","
            End If
            If mseaOELimAereo05 = 9999 Then
                mSQL = mSQL & "seaOELimAereo05 = NULL,"
            Else
                mSQL = mSQL & "seaOELimAereo05 = %" & mseaOELimAereo05 & ","
            End If
            If mseaOELimAereo10 = 9999 Then
                mSQL = mSQL & "seaOELimAereo10 = NULL,"
            Else
                mSQL = mSQL & "seaOELimAereo10 = %" & mseaOELimAereo10 & ","
            End If
            If mseaOELimAereo20 = 9999 Then
                mSQL = mSQL & "seaOELimAereo20 = NULL,"
            Else
                mSQL = mSQL & "seaOELimAereo20 = %" & mseaOELimAereo20 & ","
            End If
            If mseaOELimAereo30 = 9999 Then
                mSQL = mSQL & "seaOELimAereo30 = NULL,"
            Else
                mSQL = mSQL & "seaOELimAereo30 = %" & mseaOELimAereo30 & ","
            End If
            If mseaOELimAereo40 = 9999 Then
                mSQL = mSQL & "seaOELimAereo40 = NULL,"
            Else
                mSQL = mSQL & "seaOELimAereo40 = %" & mseaOELimAereo40 & ","
            End If
            If mseaOELimAereo60 = 9999 Then
                mSQL = mSQL & "seaOELimAereo60 = NULL,"
            Else
                mSQL = mSQL & "seaOELimAereo60 = %" & mseaOELimAereo60 & ","
            End If
            If mseaOELimAereo80 = 9999 Then
                mSQL = mSQL & "seaOELimAereo80 = NULL,"
            Else
                mSQL = mSQL & "seaOELimAereo80 = %" & mseaOELimAereo80 & ","
            End If
            If mseaOELimOsseo025 = 9999 Then
                mSQL = mSQL & "seaOELimOsseo025 = NULL,"
            Else
                mSQL = mSQL & "seaOELimOsseo025 = %" & mseaOELimOsseo025 & ","
            End If
            If mseaOELimOsseo05 = 9999 Then
                mSQL = mSQL & "seaOELimOsseo05 = NULL,"
            Else
                mSQL = mSQL & "seaOELimOsseo05 = %" & mseaOELimOsseo05 & ","
            End If
            If mseaOELimOsseo10 = 9999 Then
                mSQL = mSQL & "seaOELimOsseo10 = NULL,"
            Else
                mSQL = mSQL & "seaOELimOsseo10 = %" & mseaOELimOsseo10 & ","
            End If
            If mseaOELimOsseo20 = 9999 Then
                mSQL = mSQL & "seaOELimOsseo20 = NULL,"
            Else
                mSQL = mSQL & "seaOELimOsseo20 = %" & mseaOELimOsseo20 & ","
            End If
            If mseaOELimOsseo30 = 9999 Then
                mSQL = mSQL & "seaOELimOsseo30 = NULL,"
            Else
                mSQL = mSQL & "seaOELimOsseo30 = %" & mseaOELimOsseo30 & ","
            End If
            If mseaOELimOsseo40 = 9999 Then
                mSQL = mSQL & "seaOELimOsseo40 = NULL,"
            Else
                mSQL = mSQL & "seaOELimOsseo40 = %" & mseaOELimOsseo40 & ","
            End If
            If mseaOELimOsseo60 = 9999 Then
                mSQL = mSQL & "seaOELimOsseo60 = NULL,"
            Else
                mSQL = mSQL & "seaOELimOsseo60 = %" & mseaOELimOsseo60 & ","
            End If
            If mseaOELimOsseo80 = 9999 Then
                mSQL = mSQL & "seaOELimOsseo80 = NULL,"
            Else
                mSQL = mSQL & "seaOELimOsseo80 = %" & mseaOELimOsseo80 & ","
            End If
            ' The per-ear text and numbers are written unconditionally; empty text goes through $[
            ' ] like any other text.
            mSQL = mSQL & "seaODIntExameAtual =$[" & mseaODIntExameAtual & "],"
            mSQL = mSQL & "seaODIntExameSequencial =$[" & mseaODIntExameSequencial & "],"
            mSQL = mSQL & "seaODExameOcupacional = %" & mseaODExameOcupacional & ","
            mSQL = mSQL & "seaOEIntExameAtual =$[" & mseaOEIntExameAtual & "],"
            mSQL = mSQL & "seaOEIntExameSequencial =$[" & mseaOEIntExameSequencial & "],"
            mSQL = mSQL & "seaOEExameOcupacional = %" & mseaOEExameOcupacional & ","
            mSQL = mSQL & "seaDadosAdicionais= $[" & mseaDadosAdicionais & "],"
            mSQL = mSQL & "seaCodMedico = %" & mseaCodMedico & ","
            ' TempoRepouso again uses #. The 120 and 160 main thresholds that follow use the 9999
            ' rule.
            mSQL = mSQL & "seaTempoRepouso=#" & mseaTempoRepouso & ","
            If mseaODLimAereo120 = 9999 Then
                mSQL = mSQL & "seaODLimAereo120 = NULL,"
            Else
                mSQL = mSQL & "seaODLimAereo120 = %" & mseaODLimAereo120 & ","
            End If
            If mseaODLimAereo160 = 9999 Then
                mSQL = mSQL & "seaODLimAereo160 = NULL,"
            Else
                mSQL = mSQL & "seaODLimAereo160 = %" & mseaODLimAereo160 & ","
            End If
            If mseaODLimOsseo120 = 9999 Then
                mSQL = mSQL & "seaODLimOsseo120 = NULL,"
            Else
                mSQL = mSQL & "seaODLimOsseo120 = %" & mseaODLimOsseo120 & ","
            End If
            If mseaODLimOsseo160 = 9999 Then
                mSQL = mSQL & "seaODLimOsseo160 = NULL,"
            Else
                mSQL = mSQL & "seaODLimOsseo160 = %" & mseaODLimOsseo160 & ","
            End If
            If mseaOELimAereo120 = 9999 Then
                mSQL = mSQL & "seaOELimAereo120 = NULL,"
            Else
                mSQL = mSQL & "seaOELimAereo120 = %" & mseaOELimAereo120 & ","
            End If
            If mseaOELimAereo160 = 9999 Then
                mSQL = mSQL & "seaOELimAereo160 = NULL,"
            Else
                mSQL = mSQL & "seaOELimAereo160 = %" & mseaOELimAereo160 & ","
            End If
            If mseaOELimOsseo120 = 9999 Then
                mSQL = mSQL & "seaOELimOsseo120 = NULL,"
            Else
                mSQL = mSQL & "seaOELimOsseo120 = %" & mseaOELimOsseo120 & ","
            End If

            If mseaOELimOsseo160 = 9999 Then
                mSQL = mSQL & "seaOELimOsseo160 = NULL,"
            Else
                mSQL = mSQL & "seaOELimOsseo160 = %" & mseaOELimOsseo160 & ","
            End If

            ' Meatoscopia1 and DadosAdicionais1 to 3 belong to this first UPDATE. The last item
            ' has no trailing comma because WHERE follows.
            mSQL = mSQL & "seaMeatoscopia1 =$[" & mseaMeatoscopia1 & "],"
            mSQL = mSQL & "seaDadosAdicionais1= $[" & mseaDadosAdicionais1 & "],"
            mSQL = mSQL & "seaDadosAdicionais2= $[" & mseaDadosAdicionais2 & "],"
            mSQL = mSQL & "seaDadosAdicionais3= $[" & mseaDadosAdicionais3 & "]"

            ' Same key as BuscaChave, so the update reaches the row that BuscaChave found only if
            ' the key properties have not changed since.
            mSQL = mSQL & " WHERE seaCodPessoa = %" & mseaCodPessoa
            mSQL = mSQL & " AND seaCodExameMedico =$[" & mseaCodExameMedico & "]"
            mSQL = mSQL & " AND seaDataExame = @" & mseaDataExame


            With CR77Lib.oSQL

                If .CR_Traduz(mSQL, False) Then
                    ' If this fails at runtime, the handler may retry from Reexecuta, which runs
                    ' this UPDATE again before the second one.
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    ' A translation failure here exits before the second UPDATE, so none of the M
                    ' and A columns change.
                    CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                    mRetorno = 2
                    Exit Sub

                End If


            End With


            ' Second UPDATE of the same row, for the M and A threshold columns only, with the same
            ' key as the first. Nothing in this method opens a transaction, so if this statement
            ' fails the first UPDATE stays applied. A retry from Reexecuta builds and runs both
            ' statements again.
            mSQL = "UPDATE SAU_EXAME_AUDIOMETRICO SET "


            ' The same 80 M and A columns as in the INSERT, all written after %, with no NULL
            ' case.
            mSQL = mSQL & "seaODLimAereoM025 = %" & mseaODLimAereoM025 & ","
            mSQL = mSQL & "seaODLimAereoM05 = %" & mseaODLimAereoM05 & ","
            mSQL = mSQL & "seaODLimAereoM10 = %" & mseaODLimAereoM10 & ","
            mSQL = mSQL & "seaODLimAereoM20 = %" & mseaODLimAereoM20 & ","
            mSQL = mSQL & "seaODLimAereoM30 = %" & mseaODLimAereoM30 & ","
            mSQL = mSQL & "seaODLimAereoM40 = %" & mseaODLimAereoM40 & ","
            mSQL = mSQL & "seaODLimAereoM60 = %" & mseaODLimAereoM60 & ","
            mSQL = mSQL & "seaODLimAereoM80 = %" & mseaODLimAereoM80 & ","
            mSQL = mSQL & "seaODLimAereoM120 = %" & mseaODLimAereoM120 & ","
            mSQL = mSQL & "seaODLimAereoM160 = %" & mseaODLimAereoM160 & ","
            mSQL = mSQL & "seaODLimAereoA025 = %" & mseaODLimAereoA025 & ","
            mSQL = mSQL & "seaODLimAereoA05 = %" & mseaODLimAereoA05 & ","
            mSQL = mSQL & "seaODLimAereoA10 = %" & mseaODLimAereoA10 & ","
            mSQL = mSQL & "seaODLimAereoA20 = %" & mseaODLimAereoA20 & ","
            mSQL = mSQL & "seaODLimAereoA30 = %" & mseaODLimAereoA30 & ","
            mSQL = mSQL & "seaODLimAereoA40 = %" & mseaODLimAereoA40 & ","
            mSQL = mSQL & "seaODLimAereoA60 = %" & mseaODLimAereoA60 & ","
            mSQL = mSQL & "seaODLimAereoA80 = %" & mseaODLimAereoA80 & ","
            mSQL = mSQL & "seaODLimAereoA120 = %" & mseaODLimAereoA120 & ","
            mSQL = mSQL & "seaODLimAereoA160 = %" & mseaODLimAereoA160 & ","
            mSQL = mSQL & "seaODLimOsseoM025 = %" & mseaODLimOsseoM025 & ","
            mSQL = mSQL & "seaODLimOsseoM05 = %" & mseaODLimOsseoM05 & ","
            mSQL = mSQL & "seaODLimOsseoM10 = %" & mseaODLimOsseoM10 & ","
            mSQL = mSQL & "seaODLimOsseoM20 = %" & mseaODLimOsseoM20 & ","
            mSQL = mSQL & "seaODLimOsseoM30 = %" & mseaODLimOsseoM30 & ","
            mSQL = mSQL & "seaODLimOsseoM40 = %" & mseaODLimOsseoM40 & ","
            mSQL = mSQL & "seaODLimOsseoM60 = %" & mseaODLimOsseoM60 & ","
            mSQL = mSQL & "seaODLimOsseoM80 = %" & mseaODLimOsseoM80 & ","
            mSQL = mSQL & "seaODLimOsseoM120 = %" & mseaODLimOsseoM120 & ","
            mSQL = mSQL & "seaODLimOsseoM160 = %" & mseaODLimOsseoM160 & ","
            mSQL = mSQL & "seaODLimOsseoA025 = %" & mseaODLimOsseoA025 & ","
            mSQL = mSQL & "seaODLimOsseoA05 = %" & mseaODLimOsseoA05 & ","
            mSQL = mSQL & "seaODLimOsseoA10 = %" & mseaODLimOsseoA10 & ","
            mSQL = mSQL & "seaODLimOsseoA20 = %" & mseaODLimOsseoA20 & ","
            mSQL = mSQL & "seaODLimOsseoA30 = %" & mseaODLimOsseoA30 & ","
            mSQL = mSQL & "seaODLimOsseoA40 = %" & mseaODLimOsseoA40 & ","
            mSQL = mSQL & "seaODLimOsseoA60 = %" & mseaODLimOsseoA60 & ","
            mSQL = mSQL & "seaODLimOsseoA80 = %" & mseaODLimOsseoA80 & ","
            mSQL = mSQL & "seaODLimOsseoA120 = %" & mseaODLimOsseoA120 & ","
            mSQL = mSQL & "seaODLimOsseoA160 = %" & mseaODLimOsseoA160 & ","
            mSQL = mSQL & "seaOELimAereoM025 = %" & mseaOELimAereoM025 & ","
            mSQL = mSQL & "seaOELimAereoM05 = %" & mseaOELimAereoM05 & ","
            mSQL = mSQL & "seaOELimAereoM10 = %" & mseaOELimAereoM10 & ","
            mSQL = mSQL & "seaOELimAereoM20 = %" & mseaOELimAereoM20 & ","
            mSQL = mSQL & "seaOELimAereoM30 = %" & mseaOELimAereoM30 & ","
            mSQL = mSQL & "seaOELimAereoM40 = %" & mseaOELimAereoM40 & ","
            mSQL = mSQL & "seaOELimAereoM60 = %" & mseaOELimAereoM60 & ","
            mSQL = mSQL & "seaOELimAereoM80 = %" & mseaOELimAereoM80 & ","
            mSQL = mSQL & "seaOELimAereoM120 = %" & mseaOELimAereoM120 & ","
            mSQL = mSQL & "seaOELimAereoM160 = %" & mseaOELimAereoM160 & ","
            mSQL = mSQL & "seaOELimAereoA025 = %" & mseaOELimAereoA025 & ","
            mSQL = mSQL & "seaOELimAereoA05 = %" & mseaOELimAereoA05 & ","
            mSQL = mSQL & "seaOELimAereoA10 = %" & mseaOELimAereoA10 & ","
            mSQL = mSQL & "seaOELimAereoA20 = %" & mseaOELimAereoA20 & ","
            mSQL = mSQL & "seaOELimAereoA30 = %" & mseaOELimAereoA30 & ","
            mSQL = mSQL & "seaOELimAereoA40 = %" & mseaOELimAereoA40 & ","
            mSQL = mSQL & "seaOELimAereoA60 = %" & mseaOELimAereoA60 & ","
            mSQL = mSQL & "seaOELimAereoA80 = %" & mseaOELimAereoA80 & ","
            mSQL = mSQL & "seaOELimAereoA120 = %" & mseaOELimAereoA120 & ","
            mSQL = mSQL & "seaOELimAereoA160 = %" & mseaOELimAereoA160 & ","
            mSQL = mSQL & "seaOELimOsseoM025 = %" & mseaOELimOsseoM025 & ","
            mSQL = mSQL & "seaOELimOsseoM05 = %" & mseaOELimOsseoM05 & ","
            mSQL = mSQL & "seaOELimOsseoM10 = %" & mseaOELimOsseoM10 & ","
            mSQL = mSQL & "seaOELimOsseoM20 = %" & mseaOELimOsseoM20 & ","
            mSQL = mSQL & "seaOELimOsseoM30 = %" & mseaOELimOsseoM30 & ","
            mSQL = mSQL & "seaOELimOsseoM40 = %" & mseaOELimOsseoM40 & ","
            mSQL = mSQL & "seaOELimOsseoM60 = %" & mseaOELimOsseoM60 & ","
            mSQL = mSQL & "seaOELimOsseoM80 = %" & mseaOELimOsseoM80 & ","
            mSQL = mSQL & "seaOELimOsseoM120 = %" & mseaOELimOsseoM120 & ","
            mSQL = mSQL & "seaOELimOsseoM160 = %" & mseaOELimOsseoM160 & ","
            mSQL = mSQL & "seaOELimOsseoA025 = %" & mseaOELimOsseoA025 & ","
            mSQL = mSQL & "seaOELimOsseoA05 = %" & mseaOELimOsseoA05 & ","
            mSQL = mSQL & "seaOELimOsseoA10 = %" & mseaOELimOsseoA10 & ","
            mSQL = mSQL & "seaOELimOsseoA20 = %" & mseaOELimOsseoA20 & ","
            mSQL = mSQL & "seaOELimOsseoA30 = %" & mseaOELimOsseoA30 & ","
            mSQL = mSQL & "seaOELimOsseoA40 = %" & mseaOELimOsseoA40 & ","
            mSQL = mSQL & "seaOELimOsseoA60 = %" & mseaOELimOsseoA60 & ","
            mSQL = mSQL & "seaOELimOsseoA80 = %" & mseaOELimOsseoA80 & ","
            mSQL = mSQL & "seaOELimOsseoA120 = %" & mseaOELimOsseoA120 & ","
            ' The last item has no comma because the WHERE clause follows.
            mSQL = mSQL & "seaOELimOsseoA160 = %" & mseaOELimOsseoA160

            ' The key clause is the same as in the first UPDATE; both statements must address the
            ' same row.
            mSQL = mSQL & " WHERE seaCodPessoa = %" & mseaCodPessoa
            mSQL = mSQL & " AND seaCodExameMedico =$[" & mseaCodExameMedico & "]"
            mSQL = mSQL & " AND seaDataExame = @" & mseaDataExame


            With CR77Lib.oSQL

                If .CR_Traduz(mSQL, False) Then
                    ' This second Execute runs only after the first UPDATE has succeeded.
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    ' A translation failure here happens after the first UPDATE has run. The row
                    ' then holds the new main values and the old M and A values, and mRetorno is
                    ' 2.
                    CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
                    mRetorno = 2
                    Exit Sub

                End If


            End With

        End If

        ' mRetorno becomes 0 only after every statement of the chosen branch has run.
        mRetorno = 0

' Common exit. The handler resumes here after setting mRetorno = 2.
Fim:
        Exit Sub

Erro_Renamed:
        ' A CR_ExibeErros result of 4 re-runs from Reexecuta. Any other result ends with mRetorno
        ' = 2.
        Select Case CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)

            Case 4
                Resume Reexecuta

        End Select

        ' Statements that already ran stay applied. mRetorno = 2 only reports that the sequence
        ' did not finish.
        mRetorno = 2
        Resume Fim
    End Sub
    ''' <summary>
    ''' Copies the current row of mDSet into the fields. NULL becomes 0 for numbers, "" for text and
    ''' DataExame, 9999 for the main thresholds, and 0 for the M and A groups. Every column named
    ''' here must exist in the recordset. An unknown name raises an error that ends the copy with
    ''' mRetorno = 2, leaving the earlier fields already overwritten.
    ''' </summary>
    Private Sub sMoveDados()
        ' Errors go to Erro_Renamed, which reports them under the name MoveDados and sets mRetorno
        ' = 2.
        On Error GoTo Erro_Renamed

        ' Private, and called only from MontaSet and LeProximo, which both test EOF before
        ' calling.
        If mDSet Is Nothing Then
            mRetorno = 1
            GoTo Fim

        End If
        If mDSet.EOF Then
            mRetorno = 1
            GoTo Fim

        End If


        ' Each field follows one pattern: test the column with IsDBNull and store the fallback, or
        ' else assign Value with implicit conversion to the field's type. A value that does not
        ' fit, such as a number above 32767 for a Short field, raises an error and ends the copy.
        If IsDBNull(mDSet.Fields("seaCodPessoa").Value) Then
            mseaCodPessoa = 0
        Else
            mseaCodPessoa = mDSet.Fields("seaCodPessoa").Value
        End If

        If IsDBNull(mDSet.Fields("seaCodExameMedico").Value) Then
            mseaCodExameMedico = ""
        Else
            mseaCodExameMedico = mDSet.Fields("seaCodExameMedico").Value
        End If

        ' DataExame ends up holding either the field value or empty text. The key clauses append
        ' that value after "@".
        If IsDBNull(mDSet.Fields("seaDataExame").Value) Then
            mseaDataExame = ""
        Else
            ' Keeps the Value as the provider returns it. Its text form is produced later, when a
            ' statement appends it after "@".
            mseaDataExame = mDSet.Fields("seaDataExame").Value
        End If

        If IsDBNull(mDSet.Fields("seaExmAudRefODNA").Value) Then
            mseaExmAudRefODNA = 0
        Else
            mseaExmAudRefODNA = mDSet.Fields("seaExmAudRefODNA").Value
        End If

        If IsDBNull(mDSet.Fields("seaExmAudRefOENA").Value) Then
            mseaExmAudRefOENA = 0
        Else
            mseaExmAudRefOENA = mDSet.Fields("seaExmAudRefOENA").Value
        End If

        If IsDBNull(mDSet.Fields("seaExmAudRefODOcup").Value) Then
            mseaExmAudRefODOcup = 0
        Else
            mseaExmAudRefODOcup = mDSet.Fields("seaExmAudRefODOcup").Value
        End If

        If IsDBNull(mDSet.Fields("seaExmAudRefOEOcup").Value) Then
            mseaExmAudRefOEOcup = 0
        Else
            mseaExmAudRefOEOcup = mDSet.Fields("seaExmAudRefOEOcup").Value
        End If

        If IsDBNull(mDSet.Fields("seaExmAudSeqODNAEA").Value) Then
            mseaExmAudSeqODNAEA = 0
        Else
            mseaExmAudSeqODNAEA = mDSet.Fields("seaExmAudSeqODNAEA").Value
        End If

        If IsDBNull(mDSet.Fields("seaExmAudSeqOENAEA").Value) Then
            mseaExmAudSeqOENAEA = 0
        Else
            mseaExmAudSeqOENAEA = mDSet.Fields("seaExmAudSeqOENAEA").Value
        End If

        If IsDBNull(mDSet.Fields("seaExmAudSeqODOcup").Value) Then
            mseaExmAudSeqODOcup = 0
        Else
            mseaExmAudSeqODOcup = mDSet.Fields("seaExmAudSeqODOcup").Value
        End If

        If IsDBNull(mDSet.Fields("seaExmAudSeqOEOcup").Value) Then
            mseaExmAudSeqOEOcup = 0
        Else
            mseaExmAudSeqOEOcup = mDSet.Fields("seaExmAudSeqOEOcup").Value
        End If

        ' Text columns fall back to "".
        If IsDBNull(mDSet.Fields("seaHoraExame").Value) Then
            mseaHoraExame = ""
        Else
            mseaHoraExame = mDSet.Fields("seaHoraExame").Value
        End If

        If IsDBNull(mDSet.Fields("seaCodAudiometro").Value) Then
            mseaCodAudiometro = ""
        Else
            mseaCodAudiometro = mDSet.Fields("seaCodAudiometro").Value
        End If

        If IsDBNull(mDSet.Fields("seaMeatoscopia").Value) Then
            mseaMeatoscopia = ""
        Else
            mseaMeatoscopia = mDSet.Fields("seaMeatoscopia").Value
        End If

        ' Numeric columns outside the threshold groups fall back to 0.
        If IsDBNull(mDSet.Fields("seaCabineAcustica").Value) Then
            mseaCabineAcustica = 0
        Else
            mseaCabineAcustica = mDSet.Fields("seaCabineAcustica").Value
        End If

        ' 9999 rather than 0 keeps a blank threshold apart from a measured 0. Salva turns it back
        ' into NULL.
        If IsDBNull(mDSet.Fields("seaODLimAereo025").Value) Then
            mseaODLimAereo025 = 9999
        Else
            mseaODLimAereo025 = mDSet.Fields("seaODLimAereo025").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereo05").Value) Then
            mseaODLimAereo05 = 9999
        Else
            mseaODLimAereo05 = mDSet.Fields("seaODLimAereo05").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereo10").Value) Then
            mseaODLimAereo10 = 9999
        Else
            mseaODLimAereo10 = mDSet.Fields("seaODLimAereo10").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereo20").Value) Then
            mseaODLimAereo20 = 9999
        Else
            mseaODLimAereo20 = mDSet.Fields("seaODLimAereo20").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereo30").Value) Then
            mseaODLimAereo30 = 9999
        Else
            mseaODLimAereo30 = mDSet.Fields("seaODLimAereo30").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereo40").Value) Then
            mseaODLimAereo40 = 9999
        Else
            mseaODLimAereo40 = mDSet.Fields("seaODLimAereo40").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereo60").Value) Then
            mseaODLimAereo60 = 9999
        Else
            mseaODLimAereo60 = mDSet.Fields("seaODLimAereo60").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereo80").Value) Then
            mseaODLimAereo80 = 9999
        Else
            mseaODLimAereo80 = mDSet.Fields("seaODLimAereo80").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseo025").Value) Then
            mseaODLimOsseo025 = 9999
        Else
            mseaODLimOsseo025 = mDSet.Fields("seaODLimOsseo025").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseo05").Value) Then
            mseaODLimOsseo05 = 9999
        Else
            mseaODLimOsseo05 = mDSet.Fields("seaODLimOsseo05").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseo10").Value) Then
            mseaODLimOsseo10 = 9999
        Else
            mseaODLimOsseo10 = mDSet.Fields("seaODLimOsseo10").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseo20").Value) Then
            mseaODLimOsseo20 = 9999
        Else
            mseaODLimOsseo20 = mDSet.Fields("seaODLimOsseo20").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseo30").Value) Then
            mseaODLimOsseo30 = 9999
        Else
            mseaODLimOsseo30 = mDSet.Fields("seaODLimOsseo30").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseo40").Value) Then
            mseaODLimOsseo40 = 9999
        Else
            mseaODLimOsseo40 = mDSet.Fields("seaODLimOsseo40").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseo60").Value) Then
            mseaODLimOsseo60 = 9999
        Else
            mseaODLimOsseo60 = mDSet.Fields("seaODLimOsseo60").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseo80").Value) Then
            mseaODLimOsseo80 = 9999
        Else
            mseaODLimOsseo80 = mDSet.Fields("seaODLimOsseo80").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereo025").Value) Then
            mseaOELimAereo025 = 9999
        Else
            mseaOELimAereo025 = mDSet.Fields("seaOELimAereo025").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereo05").Value) Then
            mseaOELimAereo05 = 9999
        Else
            mseaOELimAereo05 = mDSet.Fields("seaOELimAereo05").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereo10").Value) Then
            mseaOELimAereo10 = 9999
        Else
            mseaOELimAereo10 = mDSet.Fields("seaOELimAereo10").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereo20").Value) Then
            mseaOELimAereo20 = 9999
        Else
            mseaOELimAereo20 = mDSet.Fields("seaOELimAereo20").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereo30").Value) Then
            mseaOELimAereo30 = 9999
        Else
            mseaOELimAereo30 = mDSet.Fields("seaOELimAereo30").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereo40").Value) Then
            mseaOELimAereo40 = 9999
        Else
            mseaOELimAereo40 = mDSet.Fields("seaOELimAereo40").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereo60").Value) Then
            mseaOELimAereo60 = 9999
        Else
            mseaOELimAereo60 = mDSet.Fields("seaOELimAereo60").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereo80").Value) Then
            mseaOELimAereo80 = 9999
        Else
            mseaOELimAereo80 = mDSet.Fields("seaOELimAereo80").Value
        End If


        If IsDBNull(mDSet.Fields("seaOELimOsseo025").Value) Then
            mseaOELimOsseo025 = 9999
        Else
            mseaOELimOsseo025 = mDSet.Fields("seaOELimOsseo025").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseo05").Value) Then
            mseaOELimOsseo05 = 9999
        Else
            mseaOELimOsseo05 = mDSet.Fields("seaOELimOsseo05").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseo10").Value) Then
            mseaOELimOsseo10 = 9999
        Else
            mseaOELimOsseo10 = mDSet.Fields("seaOELimOsseo10").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseo20").Value) Then
            mseaOELimOsseo20 = 9999
        Else
            mseaOELimOsseo20 = mDSet.Fields("seaOELimOsseo20").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseo30").Value) Then
            mseaOELimOsseo30 = 9999
        Else
            mseaOELimOsseo30 = mDSet.Fields("seaOELimOsseo30").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseo40").Value) Then
            mseaOELimOsseo40 = 9999
        Else
            mseaOELimOsseo40 = mDSet.Fields("seaOELimOsseo40").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseo60").Value) Then
            mseaOELimOsseo60 = 9999
        Else
            mseaOELimOsseo60 = mDSet.Fields("seaOELimOsseo60").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseo80").Value) Then
            mseaOELimOsseo80 = 9999
        Else
            mseaOELimOsseo80 = mDSet.Fields("seaOELimOsseo80").Value
        End If

        ' The per-ear text and number fields load with "" and 0 as their fallbacks.
        If IsDBNull(mDSet.Fields("seaODIntExameAtual").Value) Then
            mseaODIntExameAtual = ""
        Else
            mseaODIntExameAtual = mDSet.Fields("seaODIntExameAtual").Value
        End If

        If IsDBNull(mDSet.Fields("seaODIntExameSequencial").Value) Then
            mseaODIntExameSequencial = ""
        Else
            mseaODIntExameSequencial = mDSet.Fields("seaODIntExameSequencial").Value
        End If

        If IsDBNull(mDSet.Fields("seaODExameOcupacional").Value) Then
            mseaODExameOcupacional = 0
        Else
            mseaODExameOcupacional = mDSet.Fields("seaODExameOcupacional").Value
        End If

        If IsDBNull(mDSet.Fields("seaOEIntExameAtual").Value) Then
            mseaOEIntExameAtual = ""
        Else
            mseaOEIntExameAtual = mDSet.Fields("seaOEIntExameAtual").Value
        End If

        If IsDBNull(mDSet.Fields("seaOEIntExameSequencial").Value) Then
            mseaOEIntExameSequencial = ""
        Else
            mseaOEIntExameSequencial = mDSet.Fields("seaOEIntExameSequencial").Value
        End If

        If IsDBNull(mDSet.Fields("seaOEExameOcupacional").Value) Then
            mseaOEExameOcupacional = 0
        Else
            mseaOEExameOcupacional = mDSet.Fields("seaOEExameOcupacional").Value
        End If

        If IsDBNull(mDSet.Fields("seaDadosAdicionais").Value) Then
            mseaDadosAdicionais = ""
        Else
            mseaDadosAdicionais = mDSet.Fields("seaDadosAdicionais").Value
        End If

        ' Double. NULL gives 0.
        If IsDBNull(mDSet.Fields("seaTempoRepouso").Value) Then
            mseaTempoRepouso = 0
        Else
            mseaTempoRepouso = mDSet.Fields("seaTempoRepouso").Value
        End If
        ' "0" is joined to the value and the text is converted to Short. A value of 12 gives
        ' "012", stored as 12. NULL joins as empty text and gives "0", so 0.
        mseaCodMedico = 0 & mDSet.Fields("seaCodMedico").Value
        ' NULL joins as empty text. exmDenominacao comes only from the join in MontaSet, so
        ' ExameDenominacao is filled only for rows loaded there.
        mExameDenominacao = "" & mDSet.Fields("exmDenominacao").Value

        ' The 120 and 160 main thresholds are read after exmDenominacao, but they use the same
        ' 9999 fallback as the other main thresholds.
        If IsDBNull(mDSet.Fields("seaODLimAereo120").Value) Then
            mseaODLimAereo120 = 9999
        Else
            mseaODLimAereo120 = mDSet.Fields("seaODLimAereo120").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereo160").Value) Then
            mseaODLimAereo160 = 9999
        Else
            mseaODLimAereo160 = mDSet.Fields("seaODLimAereo160").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseo120").Value) Then
            mseaODLimOsseo120 = 9999
        Else
            mseaODLimOsseo120 = mDSet.Fields("seaODLimOsseo120").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseo160").Value) Then
            mseaODLimOsseo160 = 9999
        Else
            mseaODLimOsseo160 = mDSet.Fields("seaODLimOsseo160").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereo120").Value) Then
            mseaOELimAereo120 = 9999
        Else
            mseaOELimAereo120 = mDSet.Fields("seaOELimAereo120").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereo160").Value) Then
            mseaOELimAereo160 = 9999
        Else
            mseaOELimAereo160 = mDSet.Fields("seaOELimAereo160").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseo120").Value) Then
            mseaOELimOsseo120 = 9999
        Else
            mseaOELimOsseo120 = mDSet.Fields("seaOELimOsseo120").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseo160").Value) Then
            mseaOELimOsseo160 = 9999
        Else
            mseaOELimOsseo160 = mDSet.Fields("seaOELimOsseo160").Value
        End If

        ' The M and A groups load NULL as 0 with no 9999 marker, so a blank and a stored 0 read
        ' the same.
        If IsDBNull(mDSet.Fields("seaODLimAereoM025").Value) Then
            mseaODLimAereoM025 = 0
        Else
            mseaODLimAereoM025 = mDSet.Fields("seaODLimAereoM025").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoM05").Value) Then
            mseaODLimAereoM05 = 0
        Else
            mseaODLimAereoM05 = mDSet.Fields("seaODLimAereoM05").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoM10").Value) Then
            mseaODLimAereoM10 = 0
        Else
            mseaODLimAereoM10 = mDSet.Fields("seaODLimAereoM10").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoM20").Value) Then
            mseaODLimAereoM20 = 0
        Else
            mseaODLimAereoM20 = mDSet.Fields("seaODLimAereoM20").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoM30").Value) Then
            mseaODLimAereoM30 = 0
        Else
            mseaODLimAereoM30 = mDSet.Fields("seaODLimAereoM30").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoM40").Value) Then
            mseaODLimAereoM40 = 0
        Else
            mseaODLimAereoM40 = mDSet.Fields("seaODLimAereoM40").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoM60").Value) Then
            mseaODLimAereoM60 = 0
        Else
            mseaODLimAereoM60 = mDSet.Fields("seaODLimAereoM60").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoM80").Value) Then
            mseaODLimAereoM80 = 0
        Else
            mseaODLimAereoM80 = mDSet.Fields("seaODLimAereoM80").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoM120").Value) Then
            mseaODLimAereoM120 = 0
        Else
            mseaODLimAereoM120 = mDSet.Fields("seaODLimAereoM120").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoM160").Value) Then
            mseaODLimAereoM160 = 0
        Else
            mseaODLimAereoM160 = mDSet.Fields("seaODLimAereoM160").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoA025").Value) Then
            mseaODLimAereoA025 = 0
        Else
            mseaODLimAereoA025 = mDSet.Fields("seaODLimAereoA025").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoA05").Value) Then
            mseaODLimAereoA05 = 0
        Else
            mseaODLimAereoA05 = mDSet.Fields("seaODLimAereoA05").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoA10").Value) Then
            mseaODLimAereoA10 = 0
        Else
            mseaODLimAereoA10 = mDSet.Fields("seaODLimAereoA10").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoA20").Value) Then
            mseaODLimAereoA20 = 0
        Else
            mseaODLimAereoA20 = mDSet.Fields("seaODLimAereoA20").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoA30").Value) Then
            mseaODLimAereoA30 = 0
        Else
            mseaODLimAereoA30 = mDSet.Fields("seaODLimAereoA30").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoA40").Value) Then
            mseaODLimAereoA40 = 0
        Else
            mseaODLimAereoA40 = mDSet.Fields("seaODLimAereoA40").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoA60").Value) Then
            mseaODLimAereoA60 = 0
        Else
            mseaODLimAereoA60 = mDSet.Fields("seaODLimAereoA60").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoA80").Value) Then
            mseaODLimAereoA80 = 0
        Else
            mseaODLimAereoA80 = mDSet.Fields("seaODLimAereoA80").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoA120").Value) Then
            mseaODLimAereoA120 = 0
        Else
            mseaODLimAereoA120 = mDSet.Fields("seaODLimAereoA120").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimAereoA160").Value) Then
            mseaODLimAereoA160 = 0
        Else
            mseaODLimAereoA160 = mDSet.Fields("seaODLimAereoA160").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoM025").Value) Then
            mseaODLimOsseoM025 = 0
        Else
            mseaODLimOsseoM025 = mDSet.Fields("seaODLimOsseoM025").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoM05").Value) Then
            mseaODLimOsseoM05 = 0
        Else
            mseaODLimOsseoM05 = mDSet.Fields("seaODLimOsseoM05").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoM10").Value) Then
            mseaODLimOsseoM10 = 0
        Else
            mseaODLimOsseoM10 = mDSet.Fields("seaODLimOsseoM10").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoM20").Value) Then
            mseaODLimOsseoM20 = 0
        Else
            mseaODLimOsseoM20 = mDSet.Fields("seaODLimOsseoM20").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoM30").Value) Then
            mseaODLimOsseoM30 = 0
        Else
            mseaODLimOsseoM30 = mDSet.Fields("seaODLimOsseoM30").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoM40").Value) Then
            mseaODLimOsseoM40 = 0
        Else
            mseaODLimOsseoM40 = mDSet.Fields("seaODLimOsseoM40").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoM60").Value) Then
            mseaODLimOsseoM60 = 0
        Else
            mseaODLimOsseoM60 = mDSet.Fields("seaODLimOsseoM60").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoM80").Value) Then
            mseaODLimOsseoM80 = 0
        Else
            mseaODLimOsseoM80 = mDSet.Fields("seaODLimOsseoM80").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoM120").Value) Then
            mseaODLimOsseoM120 = 0
        Else
            mseaODLimOsseoM120 = mDSet.Fields("seaODLimOsseoM120").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoM160").Value) Then
            mseaODLimOsseoM160 = 0
        Else
            mseaODLimOsseoM160 = mDSet.Fields("seaODLimOsseoM160").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoA025").Value) Then
            mseaODLimOsseoA025 = 0
        Else
            mseaODLimOsseoA025 = mDSet.Fields("seaODLimOsseoA025").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoA05").Value) Then
            mseaODLimOsseoA05 = 0
        Else
            mseaODLimOsseoA05 = mDSet.Fields("seaODLimOsseoA05").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoA10").Value) Then
            mseaODLimOsseoA10 = 0
        Else
            mseaODLimOsseoA10 = mDSet.Fields("seaODLimOsseoA10").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoA20").Value) Then
            mseaODLimOsseoA20 = 0
        Else
            mseaODLimOsseoA20 = mDSet.Fields("seaODLimOsseoA20").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoA30").Value) Then
            mseaODLimOsseoA30 = 0
        Else
            mseaODLimOsseoA30 = mDSet.Fields("seaODLimOsseoA30").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoA40").Value) Then
            mseaODLimOsseoA40 = 0
        Else
            mseaODLimOsseoA40 = mDSet.Fields("seaODLimOsseoA40").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoA60").Value) Then
            mseaODLimOsseoA60 = 0
        Else
            mseaODLimOsseoA60 = mDSet.Fields("seaODLimOsseoA60").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoA80").Value) Then
            mseaODLimOsseoA80 = 0
        Else
            mseaODLimOsseoA80 = mDSet.Fields("seaODLimOsseoA80").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoA120").Value) Then
            mseaODLimOsseoA120 = 0
        Else
            mseaODLimOsseoA120 = mDSet.Fields("seaODLimOsseoA120").Value
        End If

        If IsDBNull(mDSet.Fields("seaODLimOsseoA160").Value) Then
            mseaODLimOsseoA160 = 0
        Else
            mseaODLimOsseoA160 = mDSet.Fields("seaODLimOsseoA160").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoM025").Value) Then
            mseaOELimAereoM025 = 0
        Else
            mseaOELimAereoM025 = mDSet.Fields("seaOELimAereoM025").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoM05").Value) Then
            mseaOELimAereoM05 = 0
        Else
            mseaOELimAereoM05 = mDSet.Fields("seaOELimAereoM05").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoM10").Value) Then
            mseaOELimAereoM10 = 0
        Else
            mseaOELimAereoM10 = mDSet.Fields("seaOELimAereoM10").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoM20").Value) Then
            mseaOELimAereoM20 = 0
        Else
            mseaOELimAereoM20 = mDSet.Fields("seaOELimAereoM20").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoM30").Value) Then
            mseaOELimAereoM30 = 0
        Else
            mseaOELimAereoM30 = mDSet.Fields("seaOELimAereoM30").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoM40").Value) Then
            mseaOELimAereoM40 = 0
        Else
            mseaOELimAereoM40 = mDSet.Fields("seaOELimAereoM40").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoM60").Value) Then
            mseaOELimAereoM60 = 0
        Else
            mseaOELimAereoM60 = mDSet.Fields("seaOELimAereoM60").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoM80").Value) Then
            mseaOELimAereoM80 = 0
        Else
            mseaOELimAereoM80 = mDSet.Fields("seaOELimAereoM80").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoM120").Value) Then
            mseaOELimAereoM120 = 0
        Else
            mseaOELimAereoM120 = mDSet.Fields("seaOELimAereoM120").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoM160").Value) Then
            mseaOELimAereoM160 = 0
        Else
            mseaOELimAereoM160 = mDSet.Fields("seaOELimAereoM160").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoA025").Value) Then
            mseaOELimAereoA025 = 0
        Else
            mseaOELimAereoA025 = mDSet.Fields("seaOELimAereoA025").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoA05").Value) Then
            mseaOELimAereoA05 = 0
        Else
            mseaOELimAereoA05 = mDSet.Fields("seaOELimAereoA05").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoA10").Value) Then
            mseaOELimAereoA10 = 0
        Else
            mseaOELimAereoA10 = mDSet.Fields("seaOELimAereoA10").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoA20").Value) Then
            mseaOELimAereoA20 = 0
        Else
            mseaOELimAereoA20 = mDSet.Fields("seaOELimAereoA20").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoA30").Value) Then
            mseaOELimAereoA30 = 0
        Else
            mseaOELimAereoA30 = mDSet.Fields("seaOELimAereoA30").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoA40").Value) Then
            mseaOELimAereoA40 = 0
        Else
            mseaOELimAereoA40 = mDSet.Fields("seaOELimAereoA40").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoA60").Value) Then
            mseaOELimAereoA60 = 0
        Else
            mseaOELimAereoA60 = mDSet.Fields("seaOELimAereoA60").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoA80").Value) Then
            mseaOELimAereoA80 = 0
        Else
            mseaOELimAereoA80 = mDSet.Fields("seaOELimAereoA80").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoA120").Value) Then
            mseaOELimAereoA120 = 0
        Else
            mseaOELimAereoA120 = mDSet.Fields("seaOELimAereoA120").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimAereoA160").Value) Then
            mseaOELimAereoA160 = 0
        Else
            mseaOELimAereoA160 = mDSet.Fields("seaOELimAereoA160").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoM025").Value) Then
            mseaOELimOsseoM025 = 0
        Else
            mseaOELimOsseoM025 = mDSet.Fields("seaOELimOsseoM025").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoM05").Value) Then
            mseaOELimOsseoM05 = 0
        Else
            mseaOELimOsseoM05 = mDSet.Fields("seaOELimOsseoM05").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoM10").Value) Then
            mseaOELimOsseoM10 = 0
        Else
            mseaOELimOsseoM10 = mDSet.Fields("seaOELimOsseoM10").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoM20").Value) Then
            mseaOELimOsseoM20 = 0
        Else
            mseaOELimOsseoM20 = mDSet.Fields("seaOELimOsseoM20").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoM30").Value) Then
            mseaOELimOsseoM30 = 0
        Else
            mseaOELimOsseoM30 = mDSet.Fields("seaOELimOsseoM30").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoM40").Value) Then
            mseaOELimOsseoM40 = 0
        Else
            mseaOELimOsseoM40 = mDSet.Fields("seaOELimOsseoM40").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoM60").Value) Then
            mseaOELimOsseoM60 = 0
        Else
            mseaOELimOsseoM60 = mDSet.Fields("seaOELimOsseoM60").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoM80").Value) Then
            mseaOELimOsseoM80 = 0
        Else
            mseaOELimOsseoM80 = mDSet.Fields("seaOELimOsseoM80").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoM120").Value) Then
            mseaOELimOsseoM120 = 0
        Else
            mseaOELimOsseoM120 = mDSet.Fields("seaOELimOsseoM120").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoM160").Value) Then
            mseaOELimOsseoM160 = 0
        Else
            mseaOELimOsseoM160 = mDSet.Fields("seaOELimOsseoM160").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoA025").Value) Then
            mseaOELimOsseoA025 = 0
        Else
            mseaOELimOsseoA025 = mDSet.Fields("seaOELimOsseoA025").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoA05").Value) Then
            mseaOELimOsseoA05 = 0
        Else
            mseaOELimOsseoA05 = mDSet.Fields("seaOELimOsseoA05").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoA10").Value) Then
            mseaOELimOsseoA10 = 0
        Else
            mseaOELimOsseoA10 = mDSet.Fields("seaOELimOsseoA10").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoA20").Value) Then
            mseaOELimOsseoA20 = 0
        Else
            mseaOELimOsseoA20 = mDSet.Fields("seaOELimOsseoA20").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoA30").Value) Then
            mseaOELimOsseoA30 = 0
        Else
            mseaOELimOsseoA30 = mDSet.Fields("seaOELimOsseoA30").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoA40").Value) Then
            mseaOELimOsseoA40 = 0
        Else
            mseaOELimOsseoA40 = mDSet.Fields("seaOELimOsseoA40").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoA60").Value) Then
            mseaOELimOsseoA60 = 0
        Else
            mseaOELimOsseoA60 = mDSet.Fields("seaOELimOsseoA60").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoA80").Value) Then
            mseaOELimOsseoA80 = 0
        Else
            mseaOELimOsseoA80 = mDSet.Fields("seaOELimOsseoA80").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoA120").Value) Then
            mseaOELimOsseoA120 = 0
        Else
            mseaOELimOsseoA120 = mDSet.Fields("seaOELimOsseoA120").Value
        End If

        If IsDBNull(mDSet.Fields("seaOELimOsseoA160").Value) Then
            mseaOELimOsseoA160 = 0
        Else
            mseaOELimOsseoA160 = mDSet.Fields("seaOELimOsseoA160").Value
        End If
        ' The last four text columns are read after every threshold.
        If IsDBNull(mDSet.Fields("seaMeatoscopia1").Value) Then
            mseaMeatoscopia1 = ""
        Else
            mseaMeatoscopia1 = mDSet.Fields("seaMeatoscopia1").Value
        End If

        If IsDBNull(mDSet.Fields("seaDadosAdicionais1").Value) Then
            mseaDadosAdicionais1 = ""
        Else
            mseaDadosAdicionais1 = mDSet.Fields("seaDadosAdicionais1").Value
        End If

        If IsDBNull(mDSet.Fields("seaDadosAdicionais2").Value) Then
            mseaDadosAdicionais2 = ""
        Else
            mseaDadosAdicionais2 = mDSet.Fields("seaDadosAdicionais2").Value
        End If

        If IsDBNull(mDSet.Fields("seaDadosAdicionais3").Value) Then
            mseaDadosAdicionais3 = ""
        Else
            mseaDadosAdicionais3 = mDSet.Fields("seaDadosAdicionais3").Value
        End If

        ' mRetorno is 0 only when every field was copied.
        mRetorno = 0

' Common exit for the early returns with mRetorno = 1.
Fim:
        Exit Sub

Erro_Renamed:
        ' The error is reported under the label MoveDados, the name shown for errors raised while
        ' copying.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)

        ' The caller sees 2 through Retorno. Fields copied before the failing column already hold
        ' the new row, and the rest keep the previous values.
        mRetorno = 2
        Exit Sub
        Resume
    End Sub
    ''' <summary>
    ''' Deletes only the record keyed by person, exam code and date. Rows in
    ''' SAU_EXAME_AUDIO_IMPRESSAO stay until ExcluiAudioImp runs.
    ''' </summary>
    Public Sub Exclui()
        ' Errors, including a missing connection at Execute, go to Erro_Renamed and end with
        ' mRetorno = 2.
        On Error GoTo Erro_Renamed
        Dim mSQL As String = ""

        ' No flag is checked. The DELETE runs for the current key values, and a key with no
        ' matching row still ends with mRetorno = 0.
        mSQL = "DELETE FROM SAU_EXAME_AUDIOMETRICO"
        mSQL = mSQL & " WHERE seaCodPessoa = %" & mseaCodPessoa
        mSQL = mSQL & " AND seaCodExameMedico =$[" & mseaCodExameMedico & "]"
        ' mChaveExiste is not cleared after the delete. Salva without a new BuscaChave would still
        ' take the UPDATE branch, which then matches no row.
        mSQL = mSQL & " AND seaDataExame = @" & mseaDataExame


        With CR77Lib.oSQL

            If .CR_Traduz(mSQL, False) Then
                ' The DELETE is sent once; there is no retry path in this method.
                mCnx.Execute(.CR_SQLGerado)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                GoTo Fim

            End If

        End With

        ' 0 means the statement ran, not that a row was removed.
        mRetorno = 0

Fim:
        Exit Sub

Erro_Renamed:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)

        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Filters on person and exam code only, with no date. It removes the print rows of every exam
    ''' date for that pair, which is what lets SalvaAudioImp start from an empty set.
    ''' </summary>
    Public Sub ExcluiAudioImp()
        ' Errors go to Erro_Renamed and end with mRetorno = 2.
        On Error GoTo Erro_Renamed
        Dim mSQL As String = ""

        ' Example: if person 10 with one exam code had print rows saved for two dates, this
        ' removes all 40 rows, 20 for each date.
        mSQL = "DELETE FROM SAU_EXAME_AUDIO_IMPRESSAO"
        mSQL = mSQL & " WHERE CodPessoa = %" & mseaCodPessoa
        mSQL = mSQL & " AND CodExameMedico =$[" & mseaCodExameMedico & "]"


        With CR77Lib.oSQL

            If .CR_Traduz(mSQL, False) Then
                ' Runs whether or not any rows exist.
                mCnx.Execute(.CR_SQLGerado)
            Else
                CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: ExcluiAudioImp", 0)
                mRetorno = 2
                GoTo Fim

            End If

        End With

        ' 0 also when no rows matched.
        mRetorno = 0

Fim:
        Exit Sub

Erro_Renamed:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: ExcluiAudioImp", 0)

        mRetorno = 2
    End Sub
    ''' <summary>
    ''' Moves to the next row of the MontaSet recordset and loads it. More than one row exists only
    ''' when TotalSet was True. At the end, or before any MontaSet, mRetorno is 1 and the properties
    ''' keep the last row.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors raised here, including from MoveNext, do not stop the method. sMoveDados reports
        ' its own errors through mRetorno.
        On Error Resume Next

        ' Before any MontaSet there is no recordset, so the method reports 1 and keeps the
        ' properties.
        If mDSet Is Nothing Then
            mRetorno = 1
            Exit Sub

        End If

        ' Advances the forward-only cursor by one row. A row already passed cannot be reached
        ' again.
        mDSet.MoveNext()

        ' Example: with three dates loaded newest first, MontaSet loads the first. Two LeProximo
        ' calls load the second and third with mRetorno 0, and a third call reaches EOF and
        ' returns 1.
        If mDSet.EOF Then
            mRetorno = 1
            Exit Sub

        End If

        ' sMoveDados sets mRetorno to 0, or to 2 if a column fails. It uses its own error handler.
        Call sMoveDados()

    End Sub
    ''' <summary>
    ''' Empty. New calls it, so field defaults come only from their declarations.
    ''' </summary>
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Only drops references. The connection given through BDConexao is not closed here, so it
    ''' stays with the caller.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        ' Errors while dropping the references are ignored.
        On Error Resume Next

        ' Only the reference is released; the recordset is not closed here.
        mDSet = Nothing
        ' The caller's connection stays as it is; only this object's link to it is removed.
        mCnx = Nothing

    End Sub
    ''' <summary>
    ''' Runs the base constructor, then Class_Initialize_VB6.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Runs Class_Terminate_VB6 through the overload below. Afterwards mCnx and mDSet are Nothing,
    ''' so MontaSet and BuscaChave report 1002 until BDConexao is assigned again.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not read, so explicit disposal and any other call do the same thing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Called whatever the value of disposing. A second Dispose just sets the references to
        ' Nothing again.
        Class_Terminate_VB6()
    End Sub
End Class
