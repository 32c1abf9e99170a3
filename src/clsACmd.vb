' Defines two tables of constants for encoding machine instructions and holds no state or methods.
' eVType gives operand kinds, with each register or addressing mode held in the high byte. eOpCode
' gives the instruction bits for each mnemonic and operand size.
Option Explicit On
Option Strict On

Public Class clsACmd 'Access Command
    ''' <summary>
    ''' Register and mode codes sit in bits 8–11, so the low byte stays zero; IMM and NO_TYPE use
    ''' &amp;HFFFF and &amp;HFFFE, values no register code reaches.
    ''' </summary>
    Public Enum eVType As UInt16 'variable types
        R0 = &H0
        R1 = &H100
        R2 = &H200
        R3 = &H300
        ''' <summary>
        ''' Byte-register names reuse word-register codes (R0L=R0, R0H=R1, R1L=R2, R1H=R3), so the
        ''' operand size must come from the opcode, and turning one of these values back into a name
        ''' cannot tell the aliases apart.
        ''' </summary>
        R0L = &H0
        R0H = &H100
        R1L = &H200
        R1H = &H300
        A0 = &H400
        A1 = &H500

        IA0 = &H600
        IA1 = &H700

        ABS16 = &HF00
        IMM = &HFFFF
        NO_TYPE = &HFFFE
    End Enum

    Public Enum eOpCode As UInt16
        'bit mainumlation
        BNTST_G = &H307EUS
        BAND_G = &H407EUS
        BNAND_G = &H507EUS
        BOR_G = &H607EUS
        BNOR_G = &H707EUS
        BCLR_G = &H807EUS
        BSET_G = &H907EUS
        BNOT_G = &HA07EUS
        BTST_G = &HB07EUS
        BXOR_G = &HC07EUS
        BNXOR_G = &HD07EUS

        ''' <summary>
        ''' Condition codes run &amp;H20 through &amp;H2D in the high byte; names sharing a value
        ''' (BMC/BMGEU, BMEQ/BMZ, BMLTU/BMNC, BMNE/BMNZ) encode the same test and are
        ''' interchangeable.
        ''' </summary>
        BMC_G = &H207EUS  'bmc could be replaced by bmgeu
        BMGEU_G = &H207EUS
        BMGTU_G = &H217EUS
        BMEQ_G = &H227EUS 'bmEq could be repalced by bmz
        BMZ_G = &H227EUS
        BMN_G = &H237EUS
        BMLE_G = &H247EUS
        BMO_G = &H257EUS
        BMGE_G = &H267EUS
        BMLTU_G = &H277EUS
        BMNC_G = &H277EUS
        BMLEU_G = &H287EUS
        BMNE_G = &H297EUS 'bmne could be replced by bmnz
        BMNZ_G = &H297EUS
        BMPZ_G = &H2A7EUS
        BMGT_G = &H2B7EUS
        BMNO_G = &H2C7EUS
        BMLT_G = &H2D7EUS

        'Arithmetic Operations
        ADC_B_G_IMM = &H6076US
        ADC_W_G_IMM = &H6077US
        ADC_B_G = &HB0US
        ADC_W_G = &HB1US
        CMP_B_G_IMM = &H8076US
        CMP_W_G_IMM = &H8077US
        CMP_B_G = &HC0US  '<---These values get OR'ed with the access vars
        CMP_W_G = &HC1US 'these are 2 bytes in length
        DIV_B_G_IMM = &HE17CUS
        DIV_W_G_IMM = &HE17DUS
        DIV_B_G = &HD076US
        DIV_W_G = &HD077US
        DIVU_B_G_IMM = &HE07CUS 'these are 4 to 5 bytes in length
        DIVU_W_G_IMM = &HE07DUS
        DIVU_B_G = &HC076US
        DIVU_W_G = &HC077US
        EXTS_B_G = &H607CUS
        EXTS_W_G = &HF37CUS
        MOV_B_G_IMM = &HC074US
        MOV_W_G_IMM = &HC075US
        MOV_B_G = &H72US
        MOV_W_G = &H73US
        LDE_B_G = &H8074US
        LDE_W_G = &H8075US
        LDE_A1A0_B_G = &HA074US
        LDE_A1A0_W_G = &HA075US
        MUL_B_G_IMM = &H507CUS
        MUL_W_G_IMM = &H507DUS
        MUL_B_G = &H78US
        MUL_W_G = &H79US
        MULU_B_G_IMM = &H407CUS
        MULU_W_G_IMM = &H407DUS
        MULU_B_G = &H70US
        MULU_W_G = &H71US
        SUB_B_G_IMM = &H5076US
        SUB_W_G_IMM = &H5077US
        SUB_B_G = &HA8US
        SUB_W_G = &HA9US
        SMOVF_B_G = &HE87CUS
        SMOVF_W_G = &HE87DUS
        SBB_B_G_IMM = &H7076US
        SBB_W_G_IMM = &H7077US
        SBB_B_G = &HB8US
        SBB_W_G = &HB9US
        SSTR_B_G = &HEA7CUS
        SSTR_W_G = &HEA7DUS
        ADD_B_G_IMM = &H4076US
        ADD_W_G_IMM = &H4077US
        ''' <summary>
        ''' ADD_B_G_SP and ADD_B_G_SP_IMM share a value, as do the word forms, so either name
        ''' selects the same encoding.
        ''' </summary>
        ADD_B_G_SP = &HEB7CUS
        ADD_W_G_SP = &HEB7DUS
        ADD_B_G_SP_IMM = &HEB7CUS
        ADD_W_G_SP_IMM = &HEB7DUS
        ADD_B_G = &HA0US
        ADD_W_G = &HA1US
        'Logic Operations
        AND_B_G_IMM = &H2076US
        AND_W_G_IMM = &H2077US
        AND_B_G = &H90US
        AND_W_G = &H91US

        XOR_B_G_IMM = &H1076US
        XOR_W_G_IMM = &H1077US
        XOR_B_G = &H88US
        XOR_W_G = &H89US


        OR_B_G_IMM = &H3076US
        OR_W_G_IMM = &H3077US
        OR_B_G = &H98US
        OR_W_G = &H99US

        NOT_B_G = &H7074US
        NOT_W_G = &H7075US


        'Shift Operations
        SHL_B_IMM = &HE8US
        SHL_W_IMM = &HE9US

        SHL_L_IMM = &H80EBUS
        SHL_L = &H1EBUS


        'Misc

        JMP_B = &HFEUS
        ''' <summary>
        ''' Unsigned and flag conditions are single-byte values &amp;H68 to &amp;H6F with aliases
        ''' such as JC/JGEU; signed conditions from JLE on are two-byte values whose low byte is
        ''' &amp;H7D.
        ''' </summary>
        JMP_W = &HF4US
        JGEU = &H68US
        JC = &H68US
        JGTU = &H69US
        JEQ = &H6AUS
        JZ = &H6AUS
        JN = &H6BUS
        JLTU = &H6CUS
        JNC = &H6CUS
        JLEU = &H6DUS
        JNE = &H6EUS
        JNZ = &H6EUS
        JPZ = &H6FUS
        JLE = &HC87DUS
        JO = &HC97DUS
        JGE = &HCA7DUS
        JGT = &HCC7DUS
        JNO = &HCD7DUS
        JLT = &HCE7DUS


        PUSH_B_G_IMM = &HE27CUS
        PUSH_W_G_IMM = &HE27DUS
        PUSH_B_G = &H4074US
        PUSH_W_G = &H4075US

        RTS_G = &HF3US

        ''' <summary>
        ''' Each flag set and clear pair shares low byte &amp;HEB and differs by one in the high
        ''' byte.
        ''' </summary>
        FSET_I = &H64EBUS
        FCLR_I = &H65EBUS
        FSET_C = &H04EBUS
        FCLR_C = &H05EBUS

        JSR_W = &HF5US
        JSR_A = &HFDUS

        JSRI_W = &H307DUS
        JSRI_A = &H107DUS
    End Enum

End Class
