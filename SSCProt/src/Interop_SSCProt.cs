#pragma warning disable CS1591

namespace SSCProt
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Reflection;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Because this ComImport interface carries no InterfaceType attribute, it is treated as dual
    /// and calls go through the vtable, so declaration order must match the component's slot order;
    /// inserting, removing or moving a member shifts every later call onto the wrong native
    /// function. Each property accessor takes its own slot in the order written. DispIds give
    /// late-bound callers the same members by number. CoClass lets C# write new SSCProtector(),
    /// which creates SSCProtectorClass and hands back this interface, and DefaultMember makes
    /// ActivationKey the default member.
    /// </summary>
    [CoClassAttribute(typeof(SSCProtectorClass))]
    [GuidAttribute("A4649CDC-A714-45C0-A17B-AD5A8A446388")]
    [ComImportAttribute()]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [SuppressMessageAttribute("Microsoft.Design", "CA1014:MarkAssembliesWithClsCompliant")]
    [DefaultMemberAttribute("ActivationKey")]
    public interface SSCProtector
    {
        
        /// <summary>
        /// MarshalAs Bool reads the result as a 4-byte Win32 BOOL, so any nonzero value arrives as
        /// true and zero as false. PreserveSig is not set on any member of this interface, so a
        /// failing HRESULT from the component surfaces as an exception rather than as a false
        /// return.
        /// </summary>
        [DispIdAttribute(1)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SetupCopyProtection();
        
        [DispIdAttribute(2)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool CheckCopyProtection();
        
        /// <summary>
        /// Like the other BOOL queries here it takes no arguments, so its answer depends only on
        /// state already held by the component object.
        /// </summary>
        [DispIdAttribute(3)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool IsTrialLicense();
        
        [DispIdAttribute(4)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool IsLicensed();
        
        /// <summary>
        /// Each string is passed in as a BSTR for the duration of the call; a null C# string goes
        /// across as a null BSTR, and how that is treated is up to the component. The two strings
        /// are positional, so swapping them still compiles.
        /// </summary>
        [DispIdAttribute(5)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool Activate(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string activeStr, 
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string magicStr);
        
        /// <summary>
        /// Takes no arguments and returns a BOOL, with the same true-for-nonzero conversion as
        /// SetupCopyProtection.
        /// </summary>
        [DispIdAttribute(6)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool Deactivate();
        
        /// <summary>
        /// Same shape as Activate at DispId 5: two input BSTRs in the same order and a BOOL result.
        /// </summary>
        [DispIdAttribute(7)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool IsValidString(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string validStr, 
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string magicStr);
        
        [DispIdAttribute(8)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool ReleaseCopyProtection();
        
        /// <summary>
        /// Get and set share DispId 9 because COM distinguishes them by invocation kind, property
        /// get versus property put, not by id. The int has no MarshalAs, so it travels as a 32-bit
        /// signed value in both directions.
        /// </summary>
        [DispIdAttribute(9)]
        int CopyProtection
        {
            [DispIdAttribute(9)]
            get;
            // InAttribute marks the new value as input only; nothing is copied back to the caller
            // after the put.
            [param: InAttribute()]
            [DispIdAttribute(9)]
            set;
        }
        
        [DispIdAttribute(10)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool Recover();
        
        /// <summary>
        /// A read-write int like CopyProtection; the interface itself sets no range on the values
        /// that can be written.
        /// </summary>
        [DispIdAttribute(11)]
        int DaysLeft
        {
            [DispIdAttribute(11)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(11)]
            set;
        }
        
        [DispIdAttribute(12)]
        int UsesLeft
        {
            [DispIdAttribute(12)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(12)]
            set;
        }
        
        /// <summary>
        /// DataInt1 to DataInt3 and DataString1 to DataString3 hold DispIds 13 to 18. The later
        /// numbered slots, DataInt4 to 6 with DataString4 to 6 at 25 to 30 and DataInt7 to 9 with
        /// DataString7 to 9 at 37 to 42, are declared further down, so their vtable positions sit
        /// after other members rather than next to these.
        /// </summary>
        [DispIdAttribute(13)]
        int DataInt1
        {
            [DispIdAttribute(13)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(13)]
            set;
        }
        
        [DispIdAttribute(14)]
        int DataInt2
        {
            [DispIdAttribute(14)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(14)]
            set;
        }
        
        [DispIdAttribute(15)]
        int DataInt3
        {
            [DispIdAttribute(15)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(15)]
            set;
        }
        
        /// <summary>
        /// String properties marshal both ways as BSTR: the getter's returned BSTR is turned into a
        /// managed string, and the setter's value is passed in as a BSTR for the call.
        /// </summary>
        [DispIdAttribute(16)]
        string DataString1
        {
            [DispIdAttribute(16)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(16)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        [DispIdAttribute(17)]
        string DataString2
        {
            [DispIdAttribute(17)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(17)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        [DispIdAttribute(18)]
        string DataString3
        {
            [DispIdAttribute(18)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(18)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Returns a BSTR converted to a managed string; a null BSTR from the component comes back
        /// as null.
        /// </summary>
        [DispIdAttribute(19)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetKeyString();
        
        /// <summary>
        /// Takes one input BSTR and returns a BOOL; pairs in form with GetKeyString at DispId 19
        /// just above.
        /// </summary>
        [DispIdAttribute(20)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SetKeyString(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string keyStr);
        
        /// <summary>
        /// productID and publicKeys travel as BSTRs; LSZ has no MarshalAs and goes by value as a
        /// 32-bit signed int.
        /// </summary>
        [DispIdAttribute(21)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SetKeyParams(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string productID, 
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string publicKeys, 
                    int LSZ);
        
        [DispIdAttribute(22)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool CheckInCopyProtection();

        /// <summary>
        /// The only method in this interface declared void, so it gives callers no success flag; a
        /// failing HRESULT still becomes an exception.
        /// </summary>
        [DispIdAttribute(23)]
        void LaunchHelp(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string topicName);
        
        /// <summary>
        /// One input BSTR with a BOOL result, the same form as SetKeyString.
        /// </summary>
        [DispIdAttribute(24)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SetSignData(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string sdStr);
        
        /// <summary>
        /// First of the second group of numbered int fields, DispIds 25 to 27, following the same
        /// get/put pattern as DataInt1.
        /// </summary>
        [DispIdAttribute(25)]
        int DataInt4 {
            [DispIdAttribute(25)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(25)]
            set;
        }
        
        [DispIdAttribute(26)]
        int DataInt5 {
            [DispIdAttribute(26)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(26)]
            set;
        }
        
        [DispIdAttribute(27)]
        int DataInt6 {
            [DispIdAttribute(27)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(27)]
            set;
        }
        
        /// <summary>
        /// Second group of numbered string fields, DispIds 28 to 30, marshalled as BSTR like
        /// DataString1.
        /// </summary>
        [DispIdAttribute(28)]
        string DataString4 {
            [DispIdAttribute(28)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(28)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        [DispIdAttribute(29)]
        string DataString5 {
            [DispIdAttribute(29)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(29)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        [DispIdAttribute(30)]
        string DataString6 {
            [DispIdAttribute(30)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(30)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Takes the license text as one input BSTR and reports the outcome as a BOOL.
        /// </summary>
        [DispIdAttribute(31)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool LicenseFromString(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string licenseStr);

        /// <summary>
        /// Exposed as a get-only property rather than a method, so C# reads it without parentheses,
        /// cannot assign it, and it takes a single vtable slot.
        /// </summary>
        [DispIdAttribute(32)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CreateNewProductCodeRequestWithKG
        {
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            [DispIdAttribute(32)]
            get;
        }

        /// <summary>
        /// Input BSTR in, BSTR out; the returned string is produced by the component and converted
        /// to a managed string.
        /// </summary>
        [DispIdAttribute(33)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string ProcessLicenseRequestWithKG(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string licenseReqStr);
        
        [DispIdAttribute(34)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool Test();
        
        /// <summary>
        /// Two input BSTRs, absolutePath then fileTag; both are strings, so the compiler will not
        /// catch them being passed in the wrong order.
        /// </summary>
        [DispIdAttribute(35)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool VerifyAuthenticityFile(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string absolutePath, 
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string fileTag);
        
        /// <summary>
        /// Read-write int at DispId 36; ExpireDurationUI at 65 and ExpiryDays at 57 are separate
        /// members with their own ids.
        /// </summary>
        [DispIdAttribute(36)]
        int ExpireDuration
        {
            [DispIdAttribute(36)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(36)]
            set;
        }
        
        /// <summary>
        /// Third group of numbered int fields, DispIds 37 to 39.
        /// </summary>
        [DispIdAttribute(37)]
        int DataInt7 {
            [DispIdAttribute(37)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(37)]
            set;
        }
        
        [DispIdAttribute(38)]
        int DataInt8 {
            [DispIdAttribute(38)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(38)]
            set;
        }
        
        [DispIdAttribute(39)]
        int DataInt9 {
            [DispIdAttribute(39)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(39)]
            set;
        }
        
        /// <summary>
        /// Third group of numbered string fields, DispIds 40 to 42.
        /// </summary>
        [DispIdAttribute(40)]
        string DataString7 {
            [DispIdAttribute(40)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(40)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        [DispIdAttribute(41)]
        string DataString8 {
            [DispIdAttribute(41)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(41)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        [DispIdAttribute(42)]
        string DataString9 {
            [DispIdAttribute(42)]
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(42)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// One input BSTR with a BOOL result; CustomInfo at DispId 87 is a separate get-only
        /// string.
        /// </summary>
        [DispIdAttribute(43)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SetCustomInfo(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string cInfo);
        
        /// <summary>
        /// Returns only a BOOL; the version numbers themselves are read through the get-only
        /// properties that follow.
        /// </summary>
        [DispIdAttribute(44)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool GetVersionInfo();
        
        /// <summary>
        /// ProductMajor through APIBuild, DispIds 45 to 51, are get-only ints, so callers can read
        /// but never assign them and each takes one vtable slot.
        /// </summary>
        [DispIdAttribute(45)]
        int ProductMajor { [DispIdAttribute(45)] get; }
        
        [DispIdAttribute(46)]
        int ProductMinor { [DispIdAttribute(46)] get; }
        
        [DispIdAttribute(47)]
        int ProductRelease { [DispIdAttribute(47)] get; }
        
        [DispIdAttribute(48)]
        int ProductBuild { [DispIdAttribute(48)] get; }
        
        [DispIdAttribute(49)]
        int APIMajor { [DispIdAttribute(49)] get; }
        
        [DispIdAttribute(50)]
        int APIMinor { [DispIdAttribute(50)] get; }
        
        [DispIdAttribute(51)]
        int APIBuild { [DispIdAttribute(51)] get; }
        
        /// <summary>
        /// ProductCode goes as a BSTR; bitFlag_rl17 and bitFlag_rl27 are plain 32-bit ints, and
        /// GetSystemInfo at DispId 104 takes the same two ints in the same order.
        /// </summary>
        [DispIdAttribute(52)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetProductCodeRequest(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string ProductCode, 
                    int bitFlag_rl17, 
                    int bitFlag_rl27);
        
        /// <summary>
        /// CreateProductCodeRequestForMS, CreateProductCodeRequestForEN and
        /// CreateProductCodeResponseForCR share one shape: one input BSTR, one BSTR result.
        /// </summary>
        [DispIdAttribute(53)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CreateProductCodeRequestForMS(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string ProductCode);
        
        [DispIdAttribute(54)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CreateProductCodeRequestForEN(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string ProductCode);
        
        [DispIdAttribute(55)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CreateProductCodeResponseForCR(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string PCR);
        
        /// <summary>
        /// Both arguments are input BSTRs and the result is a single BSTR, so any list the
        /// component returns comes back as one string for the caller to split.
        /// </summary>
        [DispIdAttribute(56)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string FindWindowsProcess(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string processname, 
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string delimiter);
        
        /// <summary>
        /// Read-write int at DispId 57, distinct from ExpireDuration and ExactExpiryDate.
        /// </summary>
        [DispIdAttribute(57)]
        int ExpiryDays
        {
            [DispIdAttribute(57)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(57)]
            set;
        }
        
        /// <summary>
        /// These bool properties carry no MarshalAs, so interop applies its default COM mapping for
        /// bool, the 2-byte VARIANT_BOOL, rather than the 4-byte BOOL the methods above declare;
        /// adding or removing a MarshalAs here changes the width the component must use.
        /// </summary>
        [DispIdAttribute(58)]
        bool TrialVersionLaunch
        {
            [DispIdAttribute(58)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(58)]
            set;
        }
        
        [DispIdAttribute(59)]
        bool PreActivateFeature
        {
            [DispIdAttribute(59)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(59)]
            set;
        }
        
        [DispIdAttribute(60)]
        bool HasAutoActivateData
        {
            [DispIdAttribute(60)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(60)]
            set;
        }
        
        [DispIdAttribute(61)]
        bool HasFirstTimeInfo
        {
            [DispIdAttribute(61)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(61)]
            set;
        }
        
        [DispIdAttribute(62)]
        bool RecoverFile
        {
            [DispIdAttribute(62)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(62)]
            set;
        }
        
        /// <summary>
        /// Read-write flag with the default bool mapping, like TrialVersionLaunch.
        /// </summary>
        [DispIdAttribute(63)]
        bool UseActivation
        {
            [DispIdAttribute(63)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(63)]
            set;
        }
        
        [DispIdAttribute(64)]
        bool UseRegistry
        {
            [DispIdAttribute(64)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(64)]
            set;
        }
        
        [DispIdAttribute(65)]
        int ExpireDurationUI
        {
            [DispIdAttribute(65)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(65)]
            set;
        }
        
        /// <summary>
        /// Get-only string that DefaultMember names on this interface and on
        /// ISSCProtectorEvents_Event, so late-bound callers that read the object without naming a
        /// member get this value.
        /// </summary>
        [DispIdAttribute(66)]
        string ActivationKey { [DispIdAttribute(66)] [return: MarshalAsAttribute(UnmanagedType.BStr)] get; }
        
        /// <summary>
        /// Held as an int with get and put; the interface attaches no date type or unit to it.
        /// </summary>
        [DispIdAttribute(67)]
        int ExactExpiryDate
        {
            [DispIdAttribute(67)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(67)]
            set;
        }
        
        [DispIdAttribute(68)]
        bool EnablePersonMachineKey
        {
            [DispIdAttribute(68)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(68)]
            set;
        }
        
        /// <summary>
        /// Write-only: there is no getter, so the value cannot be read back through this interface,
        /// and only one vtable slot is reserved for it.
        /// </summary>
        [DispIdAttribute(69)]
        bool OemMode {
            [param: InAttribute()]
            [DispIdAttribute(69)]
            set;
        }
        
        /// <summary>
        /// Read-write string; MarshalAs BStr appears on both the property and its getter, so the
        /// returned value and the written value both cross as BSTR.
        /// </summary>
        [DispIdAttribute(70)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string BrandedCompanyName
        {
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            [DispIdAttribute(70)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(70)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        [DispIdAttribute(71)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string BrandedCompanyMail
        {
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            [DispIdAttribute(71)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(71)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        [DispIdAttribute(72)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string BrandedCompanyLogoURL
        {
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            [DispIdAttribute(72)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(72)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// RepairURL, UpdateURL, UpgradeURL and QuickOrderURL are get-only BSTR properties, DispIds
        /// 73 to 76.
        /// </summary>
        [DispIdAttribute(73)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string RepairURL { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(73)] get; }
        
        [DispIdAttribute(74)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string UpdateURL { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(74)] get; }
        
        [DispIdAttribute(75)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string UpgradeURL { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(75)] get; }
        
        [DispIdAttribute(76)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string QuickOrderURL { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(76)] get; }
        
        /// <summary>
        /// ProtectionID and ProductID are get-only strings; SupplierID just below is an int
        /// instead.
        /// </summary>
        [DispIdAttribute(77)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string ProtectionID { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(77)] get; }
        
        [DispIdAttribute(78)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string ProductID { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(78)] get; }
        
        /// <summary>
        /// Get-only 32-bit int.
        /// </summary>
        [DispIdAttribute(79)]
        int SupplierID { [DispIdAttribute(79)] get; }
        
        [DispIdAttribute(80)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CompanyName { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(80)] get; }
        
        [DispIdAttribute(81)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CompanyMail { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(81)] get; }
        
        [DispIdAttribute(82)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CompanyLogoURL
        {
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            [DispIdAttribute(82)]
            get;
        }
        
        [DispIdAttribute(83)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string ContactLogoURL
        {
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            [DispIdAttribute(83)]
            get;
        }
        
        /// <summary>
        /// Set-only string: a value can be passed in but there is no getter to read it back.
        /// </summary>
        [DispIdAttribute(84)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CompanyLogoFile {
            [param: InAttribute()]
            [DispIdAttribute(84)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        [DispIdAttribute(85)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string ContactLogoFile {
            [param: InAttribute()]
            [DispIdAttribute(85)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Set-only, like CompanyLogoFile and ContactLogoFile above.
        /// </summary>
        [DispIdAttribute(86)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string BitmapFile {
            [param: InAttribute()]
            [DispIdAttribute(86)]
            [param: MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Get-only string at DispId 87; the interface offers no setter for it.
        /// </summary>
        [DispIdAttribute(87)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CustomInfo { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(87)] get; }
        
        [DispIdAttribute(88)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CompanyName2 { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(88)] get; }
        
        [DispIdAttribute(89)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CompanyMail2 { [return: MarshalAsAttribute(UnmanagedType.BStr)] [DispIdAttribute(89)] get; }
        
        /// <summary>
        /// Returns a plain int rather than a BOOL, so no true/false conversion is applied and
        /// callers receive the component's number as is.
        /// </summary>
        [DispIdAttribute(90)]
        int ExportRegistryHex(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string regKey);
        
        /// <summary>
        /// Same int-returning shape as ExportRegistryHex, taking one input BSTR.
        /// </summary>
        [DispIdAttribute(91)]
        int ImportRegistryHex(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string hexData);
        
        /// <summary>
        /// Takes nothing and returns an int; CheckMachineCode at DispId 93 returns a BOOL instead.
        /// </summary>
        [DispIdAttribute(92)]
        int GenerateMachineCode();
        
        [DispIdAttribute(93)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool CheckMachineCode();
        
        /// <summary>
        /// The SChannel group runs from DispId 94 to 103 and must keep this relative order for the
        /// vtable to line up.
        /// </summary>
        [DispIdAttribute(94)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SChannelSetupCopyProtection();
        
        [DispIdAttribute(95)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SChannelCheckCopyProtection();
        
        [DispIdAttribute(96)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SChannelCheckInCopyProtection();
        
        [DispIdAttribute(97)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SChannelReleaseCopyProtection();
        
        [DispIdAttribute(98)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SChannelGenerateSecretPhrase();
        
        /// <summary>
        /// Four input BSTRs in the fixed order privateKey, productCode, productVersion,
        /// secretPhrase; since all are strings, swapping two still compiles and only fails at run
        /// time.
        /// </summary>
        [DispIdAttribute(99)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SChannelGenerateSignedRequest(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string privateKey, 
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string productCode, 
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string productVersion, 
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string secretPhrase);
        
        /// <summary>
        /// Three input BSTRs in the order packetData, secretPhrase, publicKey, with a BOOL result.
        /// </summary>
        [DispIdAttribute(100)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SChannelRegisterData(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string packetData, 
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string secretPhrase, 
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string publicKey);
        
        [DispIdAttribute(101)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SChannelCheckPublicKey(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string publicKey);
        
        /// <summary>
        /// The MarshalAs Bool here is placed on the property, not on its get accessor, unlike the
        /// BOOL methods of this interface.
        /// </summary>
        [DispIdAttribute(102)]
        [return: MarshalAsAttribute(UnmanagedType.Bool)]
        bool SChannelUseInternetTime
        {
            [DispIdAttribute(102)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(102)]
            set;
        }
        
        /// <summary>
        /// Read-write int at DispId 103.
        /// </summary>
        [DispIdAttribute(103)]
        int SChannelMaxOffLineDays
        {
            [DispIdAttribute(103)]
            get;
            [param: InAttribute()]
            [DispIdAttribute(103)]
            set;
        }
        
        /// <summary>
        /// Takes the same two 32-bit ints as the last two parameters of GetProductCodeRequest and
        /// returns one BSTR.
        /// </summary>
        [DispIdAttribute(104)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetSystemInfo(
                    int bitFlag_rl17, 
                    int bitFlag_rl27);
        
        [DispIdAttribute(105)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string GetAuthenticity(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string licenseStr);
    }
    
    
    /// <summary>
    /// Outgoing interface the component calls on subscribers. It is dispatch-only, so the component
    /// reaches each handler by DispId through IDispatch rather than by slot: the ids must match the
    /// component, while declaration order does not matter. The ids run 1 to 5 and then 7 to 9.
    /// FHidden keeps the interface and its members out of type-library browsers.
    /// </summary>
    [ComImportAttribute()]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
    [GuidAttribute("842DC6CA-1D0D-46B0-A4D5-CF53282FC9C6")]
    public interface ISSCProtectorEvents
    {
        
        /// <summary>
        /// The ref string is the return path: whatever the subscriber leaves in licenseStr goes
        /// back to the component when the call returns.
        /// </summary>
        [DispIdAttribute(1)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        void OnMissingLicenseFile(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string absolutePath, 
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    ref string licenseStr);
        
        /// <summary>
        /// Same pattern as OnMissingLicenseFile: responseCode comes in, and restoreLicenseStr is
        /// handed back by reference.
        /// </summary>
        [DispIdAttribute(2)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        void OnAttemptReleaseCP(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string responseCode, 
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    ref string restoreLicenseStr);
        
        /// <summary>
        /// recoverTag comes in; restoreLicenseStr is handed back by reference.
        /// </summary>
        [DispIdAttribute(3)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        void OnAttemptRecover(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string recoverTag, 
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    ref string restoreLicenseStr);
        
        /// <summary>
        /// isAllowed arrives holding the component's value and is handed back as a BOOL after the
        /// subscriber has had a chance to change it.
        /// </summary>
        [DispIdAttribute(4)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        void OnAttemptDeactivate(
                    [MarshalAsAttribute(UnmanagedType.Bool)]
                    ref bool isAllowed);
        
        /// <summary>
        /// graceful is the only parameter and is passed by reference as a BOOL, so the subscriber's
        /// answer is its only effect.
        /// </summary>
        [DispIdAttribute(5)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        void OnAttemptCheckInCopyProtection([MarshalAsAttribute(UnmanagedType.Bool)] ref bool graceful);
        
        /// <summary>
        /// Two input values, firstTime and userValid, and eight values passed by reference back to
        /// the component; userInput and shareW are shorts, so they cross as 16-bit integers.
        /// </summary>
        [DispIdAttribute(7)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        void OnPrepareAutoActivate([InAttribute()] [MarshalAsAttribute(UnmanagedType.BStr)] string firstTime, [InAttribute()] [MarshalAsAttribute(UnmanagedType.Bool)] bool userValid, [MarshalAsAttribute(UnmanagedType.BStr)] ref string action, ref short userInput, [MarshalAsAttribute(UnmanagedType.Bool)] ref bool silent, [MarshalAsAttribute(UnmanagedType.Bool)] ref bool userCanceled, [MarshalAsAttribute(UnmanagedType.BStr)] ref string corpID, ref short shareW, [MarshalAsAttribute(UnmanagedType.BStr)] ref string userInfo, [MarshalAsAttribute(UnmanagedType.BStr)] ref string userData);

        /// <summary>
        /// Notification of the auto activation procedure's result
        /// </summary>
        [DispIdAttribute(8)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        void OnAutoActivateResult(
                    [InAttribute()]
                    [MarshalAsAttribute(UnmanagedType.BStr)]
                    string licenseStr, 
                    int Code);
        
        /// <summary>
        /// Every parameter is input only, so this is a notification and nothing the handler does
        /// flows back to the component.
        /// </summary>
        [DispIdAttribute(9)]
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        void OnExpireDurationUpdate(
                    [In()]
                    int oldDaysLeft, 
                    [In()]
                    int daysLeft, 
                    [In()]
                    [MarshalAsAttribute(UnmanagedType.Bool)]
                    bool valid, 
                    [In()]
                    [MarshalAsAttribute(UnmanagedType.Bool)]
                    bool forceInterval);
    }

    // Summary:
    //     Provides the delegate based model to handle COM events exposed by ISSCProtectorEvents
    //     interface.
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class ISSCProtectorEvents_SinkHelper : ISSCProtectorEvents
    {
        /// <summary>
        /// The provider sets exactly one of these eight fields on each sink it creates, so each
        /// sink answers one event kind and ignores the other seven.
        /// </summary>
        public ISSCProtectorEvents_OnMissingLicenseFileEventHandler m_OnMissingLicenseFileDelegate;
        public ISSCProtectorEvents_OnAttemptReleaseCPEventHandler m_OnAttemptReleaseCPDelegate;
        public ISSCProtectorEvents_OnAttemptRecoverEventHandler m_OnAttemptRecoverDelegate;
        public ISSCProtectorEvents_OnAttemptDeactivateEventHandler m_OnAttemptDeactivateDelegate;
        public ISSCProtectorEvents_OnAttemptCheckInCopyProtectionEventHandler m_OnAttemptCheckInCopyProtectionDelegate;
        public ISSCProtectorEvents_OnPrepareAutoActivateEventHandler m_OnPrepareAutoActivateDelegate;
        public ISSCProtectorEvents_OnAutoActivateResultEventHandler m_OnAutoActivateResultDelegate;
        public ISSCProtectorEvents_OnExpireDurationUpdateEventHandler m_OnExpireDurationUpdateDelegate;

        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise for this sink; the remove methods pass it to
        /// Unadvise, so it must stay unchanged once set. It is 0 until Advise returns.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Turns the COM ref parameter into the delegate's out parameter, so the handler must
        /// assign licenseStr and that value goes back to the component. With no delegate set, the
        /// incoming value goes back unchanged.
        /// </summary>
        public void OnMissingLicenseFile(string absolutePath, ref string licenseStr)
        {
            if (m_OnMissingLicenseFileDelegate != null)
            {
                m_OnMissingLicenseFileDelegate(absolutePath, out licenseStr);
                return;
            }
        }
        
        /// <summary>
        /// Same ref-to-out handoff as OnMissingLicenseFile, for the restoreLicenseStr reply.
        /// </summary>
        public void OnAttemptReleaseCP(string responseCode, ref string restoreLicenseStr)
        {
            if (m_OnAttemptReleaseCPDelegate != null)
            {
                m_OnAttemptReleaseCPDelegate(responseCode, out restoreLicenseStr);
                return;
            }
        }
        
        /// <summary>
        /// Same ref-to-out handoff, carrying restoreLicenseStr back after the handler sets it.
        /// </summary>
        public void OnAttemptRecover(string recoverTag, ref string restoreLicenseStr)
        {
            if (m_OnAttemptRecoverDelegate != null)
            {
                m_OnAttemptRecoverDelegate(recoverTag, out restoreLicenseStr);
                return;
            }
        }
        
        /// <summary>
        /// With no handler, isAllowed returns whatever value the component sent; with one, the
        /// handler must assign it because it is an out parameter on the delegate.
        /// </summary>
        public void OnAttemptDeactivate(ref bool isAllowed)
        {
            if (m_OnAttemptDeactivateDelegate != null)
            {
                m_OnAttemptDeactivateDelegate(out isAllowed);
                return;
            }
        }
        
        /// <summary>
        /// Same out handoff for graceful; an unhandled call leaves the component's value untouched.
        /// </summary>
        public void OnAttemptCheckInCopyProtection(ref bool graceful)
        {
            if (m_OnAttemptCheckInCopyProtectionDelegate != null)
            {
                m_OnAttemptCheckInCopyProtectionDelegate(out graceful);
                return;
            }
        }

        /// <summary>
        /// Passes firstTime and userValid in and all eight by-reference values out through one
        /// delegate call; since they are out parameters on the delegate, a C# handler must assign
        /// every one of them, including both shorts, before it returns.
        /// </summary>
        public void OnPrepareAutoActivate(string firstTime, bool userValid, ref string action, ref short userInput, ref bool silent, ref bool userCanceled, ref string corpID, ref short shareW, ref string userInfo, ref string userData)
        {
            if (m_OnPrepareAutoActivateDelegate != null)
            {
                m_OnPrepareAutoActivateDelegate(firstTime, userValid, out action, out userInput, out silent, out userCanceled, out corpID, out shareW, out userInfo, out userData);
                return;
            }
        }

        /// <summary>
        /// Notification only: both values are passed to the handler and nothing is returned.
        /// </summary>
        public void OnAutoActivateResult(string licenseStr, int code)
        {
            if (m_OnAutoActivateResultDelegate != null)
            {
                m_OnAutoActivateResultDelegate(licenseStr, code);
                return;
            }
        }

        /// <summary>
        /// Forwards all four inputs unchanged; nothing flows back to the component.
        /// </summary>
        public void OnExpireDurationUpdate(int oldDaysLeft, int daysLeft, bool valid, bool forceInterval)
        {
            if (m_OnExpireDurationUpdateDelegate != null)
            {
                m_OnExpireDurationUpdateDelegate(oldDaysLeft, daysLeft, valid, forceInterval);
                return;
            }
        }

        /// <summary>
        /// Internal, so only this assembly creates sinks, and the provider makes one per added
        /// handler. A cookie of 0 and all-null delegates leave a sink that ignores every call until
        /// the provider fills it in.
        /// </summary>
        internal ISSCProtectorEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnMissingLicenseFileDelegate = null;
            m_OnAttemptReleaseCPDelegate = null;
            m_OnAttemptRecoverDelegate = null;
            m_OnAttemptDeactivateDelegate = null;
            m_OnAttemptCheckInCopyProtectionDelegate = null;
            m_OnPrepareAutoActivateDelegate = null;
            m_OnAutoActivateResultDelegate = null;
            m_OnExpireDurationUpdateDelegate = null;

        }
    }

    // Summary:
    //     Handles adding and removing ISSCProtectorEvents_EventHandler on the actual interface.
    internal sealed partial class ISSCProtectorEvents_EventProvider : ISSCProtectorEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and never reassigned; Init goes back to it each time the
        /// connection point has been released.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One list shared by all eight events, holding a sink per added handler. It is null before
        /// the first add and again after the last sink is removed, and Init recreates it.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Set and cleared together with the sink list; the add methods treat null here as the
        /// signal to run Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the event connection point by the interface id built below and starts an empty
        /// sink list. Callers already hold the provider's lock. If FindConnectionPoint fails it
        /// throws, and both fields keep their previous values.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint;
            // The Guid(byte[]) constructor reads the first three groups in little-endian order, so
            // these 16 bytes must stay exactly as laid out.
            Guid TempGUID = new Guid(new byte[] { 
                                       0xCA, 0xC6, 0x2D, 0x84, 
                                       0x0D, 0x1D, 
                                       0xB0, 0x46, 
                                       0xA4, 0xD5, 0xCF, 0x53, 0x28, 0x2F, 0xC9, 0xC6 
                                   });

            this.m_ConnectionPointContainer.FindConnectionPoint(ref TempGUID, out pConnectionPoint);
            this.m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)pConnectionPoint;
            // A new list is created because the remove methods set the list to null when the last
            // sink goes.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
            return;
        }

        /// <summary>
        /// Every add, even of a delegate already added, makes its own sink and its own Advise, so
        /// adding the same handler twice makes it run twice per event and needs two removes.
        /// </summary>
        public void add_OnMissingLicenseFile(ISSCProtectorEvents_OnMissingLicenseFileEventHandler h)
        {
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            int pdwCookie;
            bool lockTaken = false;

            try
            {
                // Locks on the provider itself; lockTaken lets the finally block release the
                // monitor only if Enter actually acquired it.
                System.Threading.Monitor.Enter(this, ref lockTaken);

                // The first add, or the first after the connection was torn down, connects lazily
                // here.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                pEventSinkHelper = new ISSCProtectorEvents_SinkHelper();
                pdwCookie = 0;
                // Advise comes before the delegate is stored, so an event raised in between
                // reaches a sink whose delegate is still null and is dropped. If Advise throws,
                // nothing is added to the list.
                this.m_ConnectionPoint.Advise(pEventSinkHelper, out pdwCookie);

                pEventSinkHelper.m_dwCookie = pdwCookie;
                pEventSinkHelper.m_OnMissingLicenseFileDelegate = h;
                // Keeps a reference to the advised sink so a later remove can find it and its
                // cookie.
                this.m_aEventSinkHelpers.Add(pEventSinkHelper);

            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes the first sink whose OnMissingLicenseFile delegate equals h, meaning the same
        /// target and method. A handler that was never added, or a null h, matches nothing and the
        /// call does nothing.
        /// </summary>
        public void remove_OnMissingLicenseFile(ISSCProtectorEvents_OnMissingLicenseFileEventHandler h)
        {
            int nCount;
            int i;
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                // A null list means no sink is advised, either before the first add or after the
                // last remove.
                if (this.m_aEventSinkHelpers != null)
                {
                    // nCount counts sinks for all eight events, taken before any removal, not only
                    // OnMissingLicenseFile sinks.
                    nCount = this.m_aEventSinkHelpers.Count;
                    i = 0;
                    if (0 < nCount)
                    {
                        do
                        {
                            pEventSinkHelper = (ISSCProtectorEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                            if (pEventSinkHelper.m_OnMissingLicenseFileDelegate != null && pEventSinkHelper.m_OnMissingLicenseFileDelegate.Equals(h))
                            {
                                // The sink leaves the list first and is then unadvised using the
                                // cookie saved when it was added.
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(pEventSinkHelper.m_dwCookie);

                                // nCount was read before RemoveAt, so nCount <= 1 means the list
                                // has just become empty. With one sink, nCount is 1: the
                                // connection point is released and both fields are nulled, so the
                                // next add runs Init again. With three sinks, nCount is 3 and the
                                // connection stays.
                                if (nCount <= 1)
                                {

                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Stops at the first match, so each call removes at most one
                                // subscription.
                                break;
                            }
                            i = i + 1;
                        } while (i < nCount);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same steps as add_OnMissingLicenseFile; only the delegate field filled on the new sink
        /// differs.
        /// </summary>
        public void add_OnAttemptReleaseCP(ISSCProtectorEvents_OnAttemptReleaseCPEventHandler h)
        {
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            int pdwCookie;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                pEventSinkHelper = new ISSCProtectorEvents_SinkHelper();
                pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pEventSinkHelper, out pdwCookie);

                pEventSinkHelper.m_dwCookie = pdwCookie;
                pEventSinkHelper.m_OnAttemptReleaseCPDelegate = h;
                this.m_aEventSinkHelpers.Add(pEventSinkHelper);

            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same search-and-unadvise steps as remove_OnMissingLicenseFile, matching on the
        /// OnAttemptReleaseCP delegate.
        /// </summary>
        public void remove_OnAttemptReleaseCP(ISSCProtectorEvents_OnAttemptReleaseCPEventHandler h)
        {
            int nCount;
            int i;
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_aEventSinkHelpers != null)
                {
                    nCount = this.m_aEventSinkHelpers.Count;
                    i = 0;
                    if (0 < nCount)
                    {
                        do
                        {
                            pEventSinkHelper = (ISSCProtectorEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                            // Sinks made for other events have null in this field and are skipped
                            // by the null check before Equals is called.
                            if (pEventSinkHelper.m_OnAttemptReleaseCPDelegate != null && pEventSinkHelper.m_OnAttemptReleaseCPDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(pEventSinkHelper.m_dwCookie);

                                if (nCount <= 1)
                                {

                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = i + 1;
                        } while (i < nCount);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Connects lazily if needed, then advises a fresh sink carrying only the OnAttemptRecover
        /// delegate.
        /// </summary>
        public void add_OnAttemptRecover(ISSCProtectorEvents_OnAttemptRecoverEventHandler h)
        {
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            int pdwCookie;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                pEventSinkHelper = new ISSCProtectorEvents_SinkHelper();
                pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pEventSinkHelper, out pdwCookie);

                pEventSinkHelper.m_dwCookie = pdwCookie;
                pEventSinkHelper.m_OnAttemptRecoverDelegate = h;
                this.m_aEventSinkHelpers.Add(pEventSinkHelper);

            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Removes at most one OnAttemptRecover subscription, the first one whose delegate equals
        /// h.
        /// </summary>
        public void remove_OnAttemptRecover(ISSCProtectorEvents_OnAttemptRecoverEventHandler h)
        {
            int nCount;
            int i;
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_aEventSinkHelpers != null)
                {
                    nCount = this.m_aEventSinkHelpers.Count;
                    i = 0;
                    if (0 < nCount)
                    {
                        do
                        {
                            pEventSinkHelper = (ISSCProtectorEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                            if (pEventSinkHelper.m_OnAttemptRecoverDelegate != null && pEventSinkHelper.m_OnAttemptRecoverDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(pEventSinkHelper.m_dwCookie);

                                // Tears the shared connection down only when this was the last
                                // sink of any kind.
                                if (nCount <= 1)
                                {

                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = i + 1;
                        } while (i < nCount);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same add pattern; the new sink's m_OnAttemptDeactivateDelegate is the only field set
        /// besides the cookie.
        /// </summary>
        public void add_OnAttemptDeactivate(ISSCProtectorEvents_OnAttemptDeactivateEventHandler h)
        {
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            int pdwCookie;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                pEventSinkHelper = new ISSCProtectorEvents_SinkHelper();
                pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pEventSinkHelper, out pdwCookie);

                pEventSinkHelper.m_dwCookie = pdwCookie;
                pEventSinkHelper.m_OnAttemptDeactivateDelegate = h;
                this.m_aEventSinkHelpers.Add(pEventSinkHelper);

            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same remove pattern, keyed on m_OnAttemptDeactivateDelegate.
        /// </summary>
        public void remove_OnAttemptDeactivate(ISSCProtectorEvents_OnAttemptDeactivateEventHandler h)
        {
            int nCount;
            int i;
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_aEventSinkHelpers != null)
                {
                    nCount = this.m_aEventSinkHelpers.Count;
                    i = 0;
                    if (0 < nCount)
                    {
                        do
                        {
                            pEventSinkHelper = (ISSCProtectorEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                            if (pEventSinkHelper.m_OnAttemptDeactivateDelegate != null && pEventSinkHelper.m_OnAttemptDeactivateDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(pEventSinkHelper.m_dwCookie);

                                if (nCount <= 1)
                                {

                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = i + 1;
                        } while (i < nCount);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same add pattern for OnAttemptCheckInCopyProtection, under the same lock as every other
        /// add and remove.
        /// </summary>
        public void add_OnAttemptCheckInCopyProtection(ISSCProtectorEvents_OnAttemptCheckInCopyProtectionEventHandler h)
        {
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            int pdwCookie;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                pEventSinkHelper = new ISSCProtectorEvents_SinkHelper();
                pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pEventSinkHelper, out pdwCookie);

                pEventSinkHelper.m_dwCookie = pdwCookie;
                pEventSinkHelper.m_OnAttemptCheckInCopyProtectionDelegate = h;
                this.m_aEventSinkHelpers.Add(pEventSinkHelper);

            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same remove pattern, keyed on m_OnAttemptCheckInCopyProtectionDelegate.
        /// </summary>
        public void remove_OnAttemptCheckInCopyProtection(ISSCProtectorEvents_OnAttemptCheckInCopyProtectionEventHandler h)
        {
            int nCount;
            int i;
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_aEventSinkHelpers != null)
                {
                    nCount = this.m_aEventSinkHelpers.Count;
                    i = 0;
                    if (0 < nCount)
                    {
                        do
                        {
                            pEventSinkHelper = (ISSCProtectorEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                            if (pEventSinkHelper.m_OnAttemptCheckInCopyProtectionDelegate != null && pEventSinkHelper.m_OnAttemptCheckInCopyProtectionDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(pEventSinkHelper.m_dwCookie);

                                if (nCount <= 1)
                                {

                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = i + 1;
                        } while (i < nCount);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same add pattern; the sink forwards all ten OnPrepareAutoActivate arguments to h.
        /// </summary>
        public void add_OnPrepareAutoActivate(ISSCProtectorEvents_OnPrepareAutoActivateEventHandler h)
        {
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            int pdwCookie;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                pEventSinkHelper = new ISSCProtectorEvents_SinkHelper();
                pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pEventSinkHelper, out pdwCookie);

                pEventSinkHelper.m_dwCookie = pdwCookie;
                pEventSinkHelper.m_OnPrepareAutoActivateDelegate = h;
                this.m_aEventSinkHelpers.Add(pEventSinkHelper);

            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same remove pattern, keyed on m_OnPrepareAutoActivateDelegate.
        /// </summary>
        public void remove_OnPrepareAutoActivate(ISSCProtectorEvents_OnPrepareAutoActivateEventHandler h)
        {
            int nCount;
            int i;
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_aEventSinkHelpers != null)
                {
                    nCount = this.m_aEventSinkHelpers.Count;
                    i = 0;
                    if (0 < nCount)
                    {
                        do
                        {
                            pEventSinkHelper = (ISSCProtectorEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                            if (pEventSinkHelper.m_OnPrepareAutoActivateDelegate != null && pEventSinkHelper.m_OnPrepareAutoActivateDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(pEventSinkHelper.m_dwCookie);

                                if (nCount <= 1)
                                {

                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = i + 1;
                        } while (i < nCount);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same add pattern for the OnAutoActivateResult notification.
        /// </summary>
        public void add_OnAutoActivateResult(ISSCProtectorEvents_OnAutoActivateResultEventHandler h)
        {
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            int pdwCookie;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                pEventSinkHelper = new ISSCProtectorEvents_SinkHelper();
                pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pEventSinkHelper, out pdwCookie);

                pEventSinkHelper.m_dwCookie = pdwCookie;
                pEventSinkHelper.m_OnAutoActivateResultDelegate = h;
                this.m_aEventSinkHelpers.Add(pEventSinkHelper);

            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same remove pattern, keyed on m_OnAutoActivateResultDelegate.
        /// </summary>
        public void remove_OnAutoActivateResult(ISSCProtectorEvents_OnAutoActivateResultEventHandler h)
        {
            int nCount;
            int i;
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_aEventSinkHelpers != null)
                {
                    nCount = this.m_aEventSinkHelpers.Count;
                    i = 0;
                    if (0 < nCount)
                    {
                        do
                        {
                            pEventSinkHelper = (ISSCProtectorEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                            if (pEventSinkHelper.m_OnAutoActivateResultDelegate != null && pEventSinkHelper.m_OnAutoActivateResultDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(pEventSinkHelper.m_dwCookie);

                                if (nCount <= 1)
                                {

                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = i + 1;
                        } while (i < nCount);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same add pattern for OnExpireDurationUpdate.
        /// </summary>
        public void add_OnExpireDurationUpdate(ISSCProtectorEvents_OnExpireDurationUpdateEventHandler h)
        {
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            int pdwCookie;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                pEventSinkHelper = new ISSCProtectorEvents_SinkHelper();
                pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pEventSinkHelper, out pdwCookie);

                pEventSinkHelper.m_dwCookie = pdwCookie;
                pEventSinkHelper.m_OnExpireDurationUpdateDelegate = h;
                this.m_aEventSinkHelpers.Add(pEventSinkHelper);

            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Same remove pattern, keyed on m_OnExpireDurationUpdateDelegate.
        /// </summary>
        public void remove_OnExpireDurationUpdate(ISSCProtectorEvents_OnExpireDurationUpdateEventHandler h)
        {
            int nCount;
            int i;
            ISSCProtectorEvents_SinkHelper pEventSinkHelper;
            bool lockTaken = false;

            try
            {
                System.Threading.Monitor.Enter(this, ref lockTaken);

                if (this.m_aEventSinkHelpers != null)
                {
                    nCount = this.m_aEventSinkHelpers.Count;
                    i = 0;
                    if (0 < nCount)
                    {
                        do
                        {
                            pEventSinkHelper = (ISSCProtectorEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                            if (pEventSinkHelper.m_OnExpireDurationUpdateDelegate != null && pEventSinkHelper.m_OnExpireDurationUpdateDelegate.Equals(h))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(pEventSinkHelper.m_dwCookie);

                                if (nCount <= 1)
                                {

                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = i + 1;
                        } while (i < nCount);
                    }
                }
            }
            finally
            {
                if (lockTaken)
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        /// Explicit implementations of the event interface: += and -= on ISSCProtectorEvents_Event
        /// land in these accessors and pass straight to the add_ and remove_ methods, which do the
        /// locking and the COM advising.
        /// </summary>
        event ISSCProtectorEvents_OnMissingLicenseFileEventHandler ISSCProtectorEvents_Event.OnMissingLicenseFile
        {
            add { this.add_OnMissingLicenseFile(value); }
            remove { this.remove_OnMissingLicenseFile(value); }
        }

        event ISSCProtectorEvents_OnAttemptReleaseCPEventHandler ISSCProtectorEvents_Event.OnAttemptReleaseCP
        {
            add { this.add_OnAttemptReleaseCP(value); }
            remove { this.remove_OnAttemptReleaseCP(value); }
        }

        event ISSCProtectorEvents_OnAttemptRecoverEventHandler ISSCProtectorEvents_Event.OnAttemptRecover
        {
            add { this.add_OnAttemptRecover(value); }
            remove { this.remove_OnAttemptRecover(value); }
        }

        event ISSCProtectorEvents_OnAttemptDeactivateEventHandler ISSCProtectorEvents_Event.OnAttemptDeactivate
        {
            add { this.add_OnAttemptDeactivate(value); }
            remove { this.remove_OnAttemptDeactivate(value); }
        }

        event ISSCProtectorEvents_OnAttemptCheckInCopyProtectionEventHandler ISSCProtectorEvents_Event.OnAttemptCheckInCopyProtection
        {
            add { this.add_OnAttemptCheckInCopyProtection(value); }
            remove { this.remove_OnAttemptCheckInCopyProtection(value); }
        }

        event ISSCProtectorEvents_OnPrepareAutoActivateEventHandler ISSCProtectorEvents_Event.OnPrepareAutoActivate
        {
            add { this.add_OnPrepareAutoActivate(value); }
            remove { this.remove_OnPrepareAutoActivate(value); }
        }

        event ISSCProtectorEvents_OnAutoActivateResultEventHandler ISSCProtectorEvents_Event.OnAutoActivateResult
        {
            add { this.add_OnAutoActivateResult(value); }
            remove { this.remove_OnAutoActivateResult(value); }
        }

        event ISSCProtectorEvents_OnExpireDurationUpdateEventHandler ISSCProtectorEvents_Event.OnExpireDurationUpdate
        {
            add { this.add_OnExpireDurationUpdate(value); }
            remove { this.remove_OnExpireDurationUpdate(value); }
        }

        /// <summary>
        /// The container is cast, not tested, so an object that does not implement
        /// IConnectionPointContainer throws InvalidCastException here. No connection is made until
        /// the first handler is added.
        /// </summary>
        public ISSCProtectorEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Runs Finalize directly, then calls SuppressFinalize so the garbage collector will not
        /// run it a second time.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
    
    
    /// <summary>
    /// Adds no members: it inherits both SSCProtector and ISSCProtectorEvents, and CoClass lets it
    /// be created with new like SSCProtector.
    /// </summary>
    [CoClassAttribute(typeof(SSCProtectorClass))]
    [SuppressMessageAttribute("Microsoft.Design", "CA1014:MarkAssembliesWithClsCompliant")]
    [SuppressMessageAttribute("Microsoft.Performance", "CA1812:AvoidUninstantiatedInternalClasses")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    [GuidAttribute("FE944B74-83E7-4974-9D2C-080F01DD34DC")]
    public interface SSCProtectorClass_Event :
        SSCProtector,
        ISSCProtectorEvents
    {
    }
    
    
    /// <summary>
    /// The first parameter is named position here but receives the absolutePath the component
    /// passes; licenseStr is out, so a handler must assign it.
    /// </summary>
    public delegate void ISSCProtectorEvents_OnMissingLicenseFileEventHandler([InAttribute()] [MarshalAs(UnmanagedType.BStr)] string position, [MarshalAs(UnmanagedType.BStr)] out string licenseStr);

    /// <summary>
    /// restoreLicenseStr is out, so a handler must assign it, and that value reaches the component
    /// through the sink's ref parameter.
    /// </summary>
    public delegate void ISSCProtectorEvents_OnAttemptReleaseCPEventHandler([InAttribute()] [MarshalAs(UnmanagedType.BStr)] string responseCode, [MarshalAs(UnmanagedType.BStr)] out string restoreLicenseStr);

    /// <summary>
    /// Same form as the OnAttemptReleaseCP handler, with recoverTag as its input.
    /// </summary>
    public delegate void ISSCProtectorEvents_OnAttemptRecoverEventHandler([InAttribute()] [MarshalAs(UnmanagedType.BStr)] string recoverTag, [MarshalAs(UnmanagedType.BStr)] out string restoreLicenseStr);

    /// <summary>
    /// isAllowed is out, so a handler must set it even when it has nothing to change.
    /// </summary>
    public delegate void ISSCProtectorEvents_OnAttemptDeactivateEventHandler([MarshalAs(UnmanagedType.Bool)] out bool isAllowed);

    public delegate void ISSCProtectorEvents_OnAttemptCheckInCopyProtectionEventHandler([MarshalAs(UnmanagedType.Bool)] out bool graceful);

    /// <summary>
    /// Eight out parameters a handler must assign; userInput and shareW are shorts to match the
    /// event's 16-bit values.
    /// </summary>
    public delegate void ISSCProtectorEvents_OnPrepareAutoActivateEventHandler([InAttribute()] [MarshalAs(UnmanagedType.BStr)] string firstTime, [InAttribute()] [MarshalAs(UnmanagedType.Bool)] bool userValid, [MarshalAs(UnmanagedType.BStr)] out string action, out short userInput, [MarshalAs(UnmanagedType.Bool)] out bool silent, [MarshalAs(UnmanagedType.Bool)] out bool userCanceled, [MarshalAs(UnmanagedType.BStr)] out string corpID, out short shareW, [MarshalAs(UnmanagedType.BStr)] out string userInfo, [MarshalAs(UnmanagedType.BStr)] out string userData);

    /// <summary>
    /// Inputs only; a handler cannot send anything back.
    /// </summary>
    public delegate void ISSCProtectorEvents_OnAutoActivateResultEventHandler([InAttribute()] [MarshalAs(UnmanagedType.BStr)] string licenseStr, int Code);

    /// <summary>
    /// Inputs only, passed in the order oldDaysLeft, daysLeft, valid, forceInterval.
    /// </summary>
    public delegate void ISSCProtectorEvents_OnExpireDurationUpdateEventHandler([In()] int oldDaysLeft, [In()] int daysLeft, [In()] [MarshalAs(UnmanagedType.Bool)] bool valid, [In()] [MarshalAs(UnmanagedType.Bool)] bool forceInterval);


    /// <summary>
    /// ComEventInterface pairs this .NET event interface with the COM source interface and with the
    /// provider class, so subscribing to these events on the component object makes the runtime
    /// create an ISSCProtectorEvents_EventProvider and send += and -= to it.
    /// </summary>
    [GuidAttribute("A6C587CA-207E-4F75-A648-A6BE29C0C942")]
    [DefaultMemberAttribute("ActivationKey")]
    [ComEventInterfaceAttribute(typeof(ISSCProtectorEvents), typeof(ISSCProtectorEvents_EventProvider))]
    public interface ISSCProtectorEvents_Event
    {
        /// <summary>
        /// Each event uses its own delegate type, and the provider keeps one sink per subscription
        /// across all of them.
        /// </summary>
        event ISSCProtectorEvents_OnMissingLicenseFileEventHandler OnMissingLicenseFile;

        event ISSCProtectorEvents_OnAttemptReleaseCPEventHandler OnAttemptReleaseCP;

        event ISSCProtectorEvents_OnAttemptRecoverEventHandler OnAttemptRecover;

        event ISSCProtectorEvents_OnAttemptDeactivateEventHandler OnAttemptDeactivate;

        event ISSCProtectorEvents_OnAttemptCheckInCopyProtectionEventHandler OnAttemptCheckInCopyProtection;

        event ISSCProtectorEvents_OnPrepareAutoActivateEventHandler OnPrepareAutoActivate;

        event ISSCProtectorEvents_OnAutoActivateResultEventHandler OnAutoActivateResult;

        event ISSCProtectorEvents_OnExpireDurationUpdateEventHandler OnExpireDurationUpdate;
    }
    
    
    /// <summary>
    /// Empty ComImport class for the component's COM class: new on it, or on SSCProtector through
    /// CoClass, activates the COM class registered under this Guid, and ProgId names the same
    /// registration for late binding. ComSourceInterfaces declares ISSCProtectorEvents as its event
    /// source.
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("C6AC0DD2-A6F6-4D09-9FF9-EFBB16CE2B15")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComVisibleAttribute(true)]
    [SuppressMessageAttribute("Microsoft.Maintainability", "CA1502:AvoidExcessiveComplexity", Justification="Consider refactoring into partial classes")]
    [ProgId("Sentinel.SSCProtector.SSC_Protector_v6.2.7.28")]
    [ComSourceInterfacesAttribute(typeof(ISSCProtectorEvents))]
    public sealed class SSCProtectorClass
    {
    }

    // Summary:
    //     Debug flags for this SDK control
    [Guid("748202C6-C394-4C0C-ADC8-1450B87490EA")]
    public enum CPDEBUGFLAGS : int
    {

        // Summary:
        //     Write brief ODS (OutputDebugString()) messages.
        DBG_ODS_COARSE = 1,

        // Summary:
        //     Write detailed ODS messages.
        DBG_ODS_DETAIL = 3,

        // Summary:
        //     Write brief log file messages.
        DBG_LOG_COARSE = 4,

        // Summary:
        //     Write detailed log messages.
        DBG_LOG_DETAIL = 12,

        // Summary:
        //     Pop out brief errors to users.
        DBG_DLG_COARSE = 16,

        // Summary:
        //     Pop out detailed errors to users.
        DBG_DLG_DETAIL = 48,

        // Summary:
        //     Combined set of coarse debugging behaviours.
        DBG_ALL_COARSE = 21,

        // Summary:
        //     Combined set of detail debugging behaviours.
        DBG_ALL_DETAIL = 63,

        // Summary:
        //     Suppress warnings
        DBG_SUPPRESS_WARNING_DLG = 512,
    }

}
