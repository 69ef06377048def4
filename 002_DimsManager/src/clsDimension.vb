''' <summary>
''' Carries one dimension's definition, measured value and result values as plain properties. Each
''' property reads or writes one private field, with no validation and no calculation, so no
''' property ever recomputes another. Properties declared without an access modifier are Public in
''' Visual Basic. clsInspection holds these objects in its Dimensions list.
''' </summary>
Public Class clsDimension
    Private mName As String
    Private mAxis As String
    Private mFeatureName As String
    ''' <summary>
    ''' DimReference starts as an empty string, while every other String field here starts as
    ''' Nothing until it is assigned.
    ''' </summary>
    Private mDimReference As String = ""
    Private mAbbreviation As String
    ''' <summary>
    ''' Nom, UT and LT start at 0 and accept any Double. No sign or ordering between them is checked
    ''' here.
    ''' </summary>
    Private mNom, mUT, mLT As Double
    Private mMeas As Double
    Private mBonus As Double
    ''' <summary>
    ''' Max and Min are independent of Nom, UT and LT. Setting Nom to 10 and UT to 0.2 leaves Max at
    ''' 0 until a caller assigns it.
    ''' </summary>
    Private mMax, mMin As Double
    ''' <summary>
    ''' Both default to 0, so an unassigned node cannot be told apart from node 0.
    ''' </summary>
    Private mTPNode, mTPNodeRef As Integer
    Private mIsUnilateral As Boolean
    Private mUnit As String
    ''' <summary>
    ''' Decimals and OutputFormat are only stored. No getter here rounds or formats Meas, Nom or the
    ''' tolerances, so those keep full Double precision.
    ''' </summary>
    Private mDecimals As Integer
    Private mOutputFormat As String
    ''' <summary>
    ''' IsSigned defaults to True, unlike most flags here, so a new dimension reads as signed until
    ''' a caller clears it.
    ''' </summary>
    Private mIsSigned As Boolean = True
    ''' <summary>
    ''' Any Integer is accepted, and no range is enforced.
    ''' </summary>
    Private mCriticity As Integer
    ''' <summary>
    ''' The three usage flags default to False, so a fresh dimension reads False for reporting,
    ''' statistics and correction until each flag is set.
    ''' </summary>
    Private mIsForReporting As Boolean
    Private mIsForStat As Boolean
    Private mIsForCorrection As Boolean
    Private mCNCToolData As String
    Private mStandardType As String
    Private mISOGrade As String
    Private mText1, mText2 As String
    ''' <summary>
    ''' IsUTUsed and IsLTUsed default to True, so UT and LT both read as used unless a caller turns
    ''' one off.
    ''' </summary>
    Private mIsUTUsed As Boolean = True
    Private mIsLTUsed As Boolean = True
    ''' <summary>
    ''' Date fields hold the Date type's default value until they are assigned.
    ''' </summary>
    Private mDimDate As Date
    ''' <summary>
    ''' The modification fields are independent of each other. Setting IsModified does not fill
    ''' ModifiedReason, ModifiedBy or ModifiedDate, and clearing it does not erase them.
    ''' </summary>
    Private mIsModified As Boolean
    Private mModifiedReason As String
    Private mModifiedBy As String
    Private mModifiedDate As Date
    Private mIsAttributeOK As Boolean
    Private mDimensionCode As String
    ''' <summary>
    ''' USL and LSL are stored separately from Nom, UT and LT and are not derived from them here.
    ''' </summary>
    Private mUSL, mLSL As Double
    Private mDev, mDevToCenter As Double
    Private mTolUsage As Double
    ''' <summary>
    ''' GraphString is held as text exactly as assigned; nothing here builds it from the numeric
    ''' values.
    ''' </summary>
    Private mGraphString As String
    ''' <summary>
    ''' OOT is a Double, so it holds any numeric value rather than a flag, and it defaults to 0.
    ''' </summary>
    Private mOOT As Double
    Private mLTExcess, mUTExcess As Double
    ''' <summary>
    ''' K2009 is kept as an Integer exactly as assigned.
    ''' </summary>
    Private mK2009 As Integer
    Private mIsDMS As Boolean
    Private mIsAngle As Boolean
    ''' <summary>
    ''' IsAttribute and IsAttributeOK are separate flags, both False by default, and setting one
    ''' does not change the other.
    ''' </summary>
    Private mIsAttribute As Boolean
    Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property
    Property Axis() As String
        Get
            Return mAxis
        End Get
        Set(ByVal value As String)
            mAxis = value
        End Set
    End Property
    Property DimensionCode() As String
        Get
            Return mDimensionCode
        End Get
        Set(ByVal value As String)
            mDimensionCode = value
        End Set
    End Property
    Property FeatureName() As String
        Get
            Return mFeatureName
        End Get
        Set(ByVal value As String)
            mFeatureName = value
        End Set
    End Property
    Property Abbreviation() As String
        Get
            Return mAbbreviation
        End Get
        Set(ByVal value As String)
            mAbbreviation = value
        End Set
    End Property
    Property DimReference() As String
        Get
            Return mDimReference
        End Get
        Set(ByVal value As String)
            mDimReference = value
        End Set
    End Property
    Property Nom() As Double
        Get
            Return mNom
        End Get
        Set(ByVal value As Double)
            mNom = value
        End Set
    End Property
    Property UT() As Double
        Get
            Return mUT
        End Get
        Set(ByVal value As Double)
            mUT = value
        End Set
    End Property
    Property LT() As Double
        Get
            Return mLT
        End Get
        Set(ByVal value As Double)
            mLT = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning Meas does not update Dev, DevToCenter, TolUsage, OOT, LTExcess or UTExcess.
    ''' Whatever computes those must assign them again after each new measurement, or they keep
    ''' their earlier values.
    ''' </summary>
    Property Meas() As Double
        Get
            Return mMeas
        End Get
        Set(ByVal value As Double)
            mMeas = value
        End Set
    End Property
    Property Bonus() As Double
        Get
            Return mBonus
        End Get
        Set(ByVal value As Double)
            mBonus = value
        End Set
    End Property
    Property Max() As Double
        Get
            Return mMax
        End Get
        Set(ByVal value As Double)
            mMax = value
        End Set
    End Property
    Property Min() As Double
        Get
            Return mMin
        End Get
        Set(ByVal value As Double)
            mMin = value
        End Set
    End Property

    Property TPNode() As Integer
        Get
            Return mTPNode
        End Get
        Set(ByVal value As Integer)
            mTPNode = value
        End Set
    End Property
    Property TPNodeRef() As Integer
        Get
            Return mTPNodeRef
        End Get
        Set(ByVal value As Integer)
            mTPNodeRef = value
        End Set
    End Property

    Property IsUnilateral() As Boolean
        Get
            Return mIsUnilateral
        End Get
        Set(ByVal value As Boolean)
            mIsUnilateral = value
        End Set
    End Property
    Property Unit() As String
        Get
            Return mUnit
        End Get
        Set(ByVal value As String)
            mUnit = value
        End Set
    End Property
    Property Decimals() As Integer
        Get
            Return mDecimals
        End Get
        Set(ByVal value As Integer)
            mDecimals = value
        End Set
    End Property
    Property OutputFormat() As String
        Get
            Return mOutputFormat
        End Get
        Set(ByVal value As String)
            mOutputFormat = value
        End Set
    End Property
    Property IsSigned() As Boolean
        Get
            Return mIsSigned
        End Get
        Set(ByVal value As Boolean)
            mIsSigned = value
        End Set
    End Property
    Property Criticity() As Integer
        Get
            Return mCriticity
        End Get
        Set(ByVal value As Integer)
            mCriticity = value
        End Set
    End Property

    ''' <summary>
    ''' dimesions are for reporting if TP is actually asking to have a tool data on Result file. if not checked here, means only dimension is used but Result tool data are not written to result file
    ''' </summary>
    Property IsForReporting() As Boolean
        Get
            Return mIsForReporting
        End Get
        Set(ByVal value As Boolean)
            mIsForReporting = value
        End Set
    End Property
    Property IsForStatistics() As Boolean
        Get
            Return mIsForStat
        End Get
        Set(ByVal value As Boolean)
            mIsForStat = value
        End Set
    End Property
    Property IsForCorrection() As Boolean
        Get
            Return mIsForCorrection
        End Get
        Set(ByVal value As Boolean)
            mIsForCorrection = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a single String with no parsing here.
    ''' </summary>
    Property CNCToolData() As String
        Get
            Return mCNCToolData
        End Get
        Set(ByVal value As String)
            mCNCToolData = value
        End Set
    End Property
    Property StandardType() As String
        Get
            Return mStandardType
        End Get
        Set(ByVal value As String)
            mStandardType = value
        End Set
    End Property
    Property ISOGrade() As String
        Get
            Return mISOGrade
        End Get
        Set(ByVal value As String)
            mISOGrade = value
        End Set
    End Property
    Property Text1() As String
        Get
            Return mText1
        End Get
        Set(ByVal value As String)
            mText1 = value
        End Set
    End Property
    Property Text2() As String
        Get
            Return mText2
        End Get
        Set(ByVal value As String)
            mText2 = value
        End Set
    End Property

    Property IsUTUsed() As Boolean
        Get
            Return mIsUTUsed
        End Get
        Set(ByVal value As Boolean)
            mIsUTUsed = value
        End Set
    End Property
    Property IsLTUsed() As Boolean
        Get
            Return mIsLTUsed
        End Get
        Set(ByVal value As Boolean)
            mIsLTUsed = value
        End Set
    End Property
    Property DimDate() As Date
        Get
            Return mDimDate
        End Get
        Set(ByVal value As Date)
            mDimDate = value
        End Set
    End Property
    Property USL() As Double
        Get
            Return mUSL
        End Get
        Set(ByVal value As Double)
            mUSL = value
        End Set
    End Property
    Property LSL() As Double
        Get
            Return mLSL
        End Get
        Set(ByVal value As Double)
            mLSL = value
        End Set
    End Property
    Property Dev() As Double
        Get
            Return mDev
        End Get
        Set(ByVal value As Double)
            mDev = value
        End Set
    End Property
    Property DevToCenter() As Double
        Get
            Return mDevToCenter
        End Get
        Set(ByVal value As Double)
            mDevToCenter = value
        End Set
    End Property
    Property TolUsage() As Double
        Get
            Return mTolUsage
        End Get
        Set(ByVal value As Double)
            mTolUsage = value
        End Set
    End Property
    Property LTExcess() As Double
        Get
            Return mLTExcess
        End Get
        Set(ByVal value As Double)
            mLTExcess = value
        End Set
    End Property
    Property UTExcess() As Double
        Get
            Return mUTExcess
        End Get
        Set(ByVal value As Double)
            mUTExcess = value
        End Set
    End Property

    Property OOT() As Double
        Get
            Return mOOT
        End Get
        Set(ByVal value As Double)
            mOOT = value
        End Set
    End Property
    Property GraphString() As String
        Get
            Return mGraphString
        End Get
        Set(ByVal value As String)
            mGraphString = value
        End Set
    End Property
    Property IsAngle() As Boolean
        Get
            Return mIsDMS
        End Get
        Set(ByVal value As Boolean)
            mIsDMS = value
        End Set
    End Property

    Property K2009 As Integer
        Get
            Return mK2009
        End Get
        Set(ByVal value As Integer)
            mK2009 = value
        End Set
    End Property

    Property IsModified() As Boolean
        Get
            Return mIsModified
        End Get
        Set(ByVal value As Boolean)
            mIsModified = value
        End Set
    End Property
    Property ModifiedReason() As String
        Get
            Return mModifiedReason
        End Get
        Set(ByVal value As String)
            mModifiedReason = value
        End Set
    End Property
    Property ModifiedBy() As String
        Get
            Return mModifiedBy
        End Get
        Set(ByVal value As String)
            mModifiedBy = value
        End Set
    End Property
    Property ModifiedDate() As Date
        Get
            Return mModifiedDate
        End Get
        Set(ByVal value As Date)
            mModifiedDate = value
        End Set
    End Property
    Property IsAttribute As Boolean
        Get
            Return mIsAttribute
        End Get
        Set(ByVal value As Boolean)
            mIsAttribute = value
        End Set
    End Property
    Property IsAttributeOK As Boolean
        Get
            Return mIsAttributeOK
        End Get
        Set(ByVal value As Boolean)
            mIsAttributeOK = value
        End Set
    End Property

End Class
