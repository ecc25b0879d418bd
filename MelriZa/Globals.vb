Module Globals
    ' =========== المفاتيح - Keys ============
    ' !!! ENC: ImportantKeys
    Public Gl_ProductNameIs, Gl_ProductCodeIs As String
    Public Gl_WantedVersionIs As String
    Public Gl_WhichDongleIs As String
    Public Gl_KeySerialIs As String
    Public CompKeyNumber As String
    Public UserDiscription As String
    Public Trial_Copy_Flag As Integer
    Public Maloom_FLAG As Integer
    Public Gl_Translation_Flag As Integer
    Public Gl_PrintRestriction_Flag As Integer
    ' !!! ENDENC: ImportantKeys

    ' !!! ENC: FromToFormsVariables
    Public Gl_CommingFrom_Flag As String
    Public Gl_HeldLabel4 As String   ' عشان معرفة قاعدة البيانات عند الرجوع إلى "الفهرس الموضوعي"

    ' Form1
    Public Gl_Form1Height As Integer
    Public Gl_Form1Width As Integer
    Public Gl_Form1Left As Integer
    Public Gl_Form1Top As Integer

    ' !!! ENDENC: FromToFormsVariables

    ' !!! ENC: Form2
    '======= Form2 Variables =======
    Public FILE_NAME As String
    ''' <summary>
    ''' Shared with any form that reads or sets them, so Form2 sees whatever value was last
    ''' assigned.
    ''' </summary>
    Public ARTICLE As Integer
    Public LENGTH_OF_FILE As Integer
    Public TextMode As String ' Ordinary or Amended ('Musathna').
    Public AmendSerial As String  'If the text's amendment (No 1 or 2 ....)
    '============================

    Public Gl_ArticleTextForCopyIs As String ' this for form2. used to detect its existance for copy to clipboard.
    Public Gl_Form2IsLoaded_Flag As Integer
    Public Gl_Form2HeightIs As Integer
    Public Gl_Form2TopIs As Integer
    Public Gl_Form2LeftIs As Integer
    ' !!! ENDENC: Form2
    ' !!! ENC: Form3

    Public Gl_Form3TopIs As Integer
    Public Gl_Form3LeftIs As Integer

    ' !!! ENDENC: Form3

    ' !!! ENC: Form4
    'In Form4 For ICU images
    Public Gl_Form4_Height As Integer
    Public Gl_Form4_Width As Integer
    Public Gl_Form4_Top As Integer
    Public Gl_Form4_Left As Integer
    ' !!! ENDENC: Form4

    ' !!! ENC: Form5
    'Form5 variables
    Public Gl_Form5TopIs As Integer
    Public Gl_Form5LeftIs As Integer
    Public Gl_Form5HeightIs As Integer

    ' !!! ENDENC: Form5

    ' ============ Public Variables ==============
    ' For كويتي اصل مادة 
    Public KwtHkm_Mdn As String
    Public KwtHkm_Jza As String
    Public KwtHkm_Ida As String

    ' For إماراتي اصل مادة 
    Public UaeHkm_Mdn As String
    Public UaeHkm_Jza As String
    Public UaeHkm_Ida As String

    'For Sources
    Public LawType(50) As String

End Module
