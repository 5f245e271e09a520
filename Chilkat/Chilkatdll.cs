/*
 * Wraps native objects behind managed classes: each class holds one pointer to a native block and
 * most members forward to a Module1 function, passing that pointer first. Parameterless
 * constructors request a block from Module1.@new, run a Module1 initializer on it inside
 * try/finally, and delete the block if the initializer throws. Constructors taking void* adopt a
 * pointer returned by another native call, and Email, Xml, Cert, CertStore and Crypt record with
 * an owned flag whether Dispose may delete their block. Most methods that return wrappers turn a
 * null pointer into a null reference. Strings cross the boundary through a stack XString that is
 * filled, passed to a native call, and then handed to Module1.bqw.
 */
using System;
using System.Reflection;

namespace Chilkat
{
    [Serializable()]
    public partial class Email : IDisposable, System.Runtime.Serialization.ISerializable
    {
        /// <summary>
        /// Native block that every Email member passes to Module1 without a null check. It is null
        /// when Module1.@new returned null at construction, or after Dispose deleted an owned
        /// block.
        /// </summary>
        private unsafe ClsEmail *m_email;
        /// <summary>
        /// True only when this wrapper allocated m_email itself, either in the parameterless
        /// constructor or in the adopting constructor when it was given null. Dispose reads it, so
        /// pointers adopted from Clone, CreateReply, GetAttachedMessage and the like are never
        /// deleted here.
        /// </summary>
        private bool m_owned;

        /// <summary>
        /// A non-null pointer is adopted as is and m_owned stays false. A null pointer makes the
        /// constructor allocate and initialize a fresh block that it owns, using the same steps as
        /// the parameterless constructor.
        /// </summary>
        public unsafe Email(void *email)
        {
            m_email = (ClsEmail *)email;
            if (email == null) {
                ClsEmail *mem = (ClsEmail *)Module1.@new(56u);
                bool constructed = false;
                ClsEmail *impl;
                // If Module1.asn throws, constructed stays false and the finally block deletes the
                // raw block so it does not leak. On success the block is kept and becomes impl.
                try {
                    // When @new returns null the initializer is skipped, so impl and m_email end
                    // up null and every later call passes null to Module1.
                    impl = (mem != null) ? Module1.asn(mem) : null;
                    constructed = true;
                }
                finally {
                    if (!constructed) {
                        Module1.delete((void *)mem);
                    }
                }
                m_email = impl;
                // Marks the block as this wrapper's own, which is the condition Dispose checks
                // before deleting it.
                m_owned = true;
            }
        }

        public unsafe Email()
        {
            ClsEmail *mem = (ClsEmail *)Module1.@new(56u);
            bool constructed = false;
            ClsEmail *impl;
            try {
                impl = (mem != null) ? Module1.asn(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            m_email = impl;
            m_owned = true;
        }

        /// <summary>
        /// Frees the native block that this wrapper allocated, here or when a using block exits. A
        /// handle adopted from another call is left to its owner.
        /// </summary>
        public unsafe virtual void Dispose()
        {
            // Called by object user to explicitly dispose of resources.
            // Plus when a using statement exits.
            // Frees only the block this wrapper allocated itself. An adopted handle stays
            // with its owner.
            if (m_owned && m_email != null) {
                Module1.delete((void *)m_email);
                // Clearing the pointer makes a second Dispose call do nothing, because the null
                // check above then fails.
                m_email = null;
            }
        }

        /// <summary>
        /// Hands out the raw pointer so other wrappers, such as Bounce.ExamineEmail, can pass it to
        /// native calls. Ownership does not move: when m_owned is true, this wrapper's Dispose
        /// still deletes the block behind it.
        /// </summary>
        public unsafe void *GetImplementation()
        {
            return (void *)m_email;
        }

        /// <summary>
        /// The null check matters here, because new Email(null) would allocate a fresh empty block
        /// rather than return nothing. A non-null pointer is wrapped without ownership, so
        /// disposing the clone does not delete its block.
        /// </summary>
        public unsafe Email Clone()
        {
            ClsEmail *vtResult = Module1.ast(m_email);
            if (vtResult == null)
                return null;
            return new Email((void *)vtResult);
        }

        /// <summary>
        /// Uses the same steps as Clone but calls Module1.asu, and the returned Email likewise does
        /// not own its block.
        /// </summary>
        public unsafe Email CreateForward()
        {
            ClsEmail *vtResult = Module1.asu(m_email);
            if (vtResult == null)
                return null;
            return new Email((void *)vtResult);
        }

        /// <summary>
        /// Uses the same steps as Clone but calls Module1.asv, and the returned Email is
        /// non-owning.
        /// </summary>
        public unsafe Email CreateReply()
        {
            ClsEmail *vtResult = Module1.asv(m_email);
            if (vtResult == null)
                return null;
            return new Email((void *)vtResult);
        }

        /// <summary>
        /// The index goes to Module1.auj unchecked; no range test happens on the managed side.
        /// </summary>
        public unsafe void DropRelatedItem(System.Int32 index)
        {
            Module1.auj(m_email,index);
        }

        public unsafe void DropRelatedItems()
        {
            Module1.auk(m_email);
        }

        public unsafe System.Int32 NumHeaderFields()
        {
            return Module1.aud(m_email);
        }

        public unsafe void RemoveAttachmentPaths()
        {
            Module1.axi(m_email);
        }

        /// <summary>
        /// The index is forwarded as is, and the native int result is returned unchanged.
        /// </summary>
        public unsafe System.Int32 GetAttachmentSize(System.Int32 index)
        {
            return Module1.auf(m_email,index);
        }

        /// <summary>
        /// The native bool is returned unchanged; the managed side does not compare against
        /// NumAttachments first.
        /// </summary>
        public unsafe bool DropSingleAttachment(System.Int32 index)
        {
            return Module1.aui(m_email,index);
        }

        public unsafe bool HasHtmlBody()
        {
            return Module1.axg(m_email);
        }

        public unsafe bool HasPlainTextBody()
        {
            return Module1.axh(m_email);
        }

        public unsafe bool IsMultipartReport()
        {
            return Module1.axf(m_email);
        }

        public unsafe void DropAttachments()
        {
            Module1.aum(m_email);
        }

        public unsafe void ClearBcc()
        {
            Module1.auy(m_email);
        }

        public unsafe void ClearCC()
        {
            Module1.auz(m_email);
        }

        public unsafe void ClearTo()
        {
            Module1.ava(m_email);
        }

        /// <summary>
        /// Read-only counters like this one call a single Module1 function on each read. Nothing is
        /// cached in the wrapper, so each read reflects the native block at that moment.
        /// </summary>
        public unsafe System.Int32 NumReplacePatterns
        {
            get {
                return Module1.ave(m_email);
            }
        }

        /// <summary>
        /// Read/write flags pair one getter function with a separate setter function. The bool
        /// passes through unchanged, unlike Xml.SortByTag, which converts it to 1 or 0.
        /// </summary>
        public unsafe bool ReturnReceipt
        {
            get {
                return Module1.avg(m_email);
            }
            set {
                Module1.avh(m_email,value);
            }
        }

        public unsafe System.Int32 Size
        {
            get {
                return Module1.avi(m_email);
            }
        }

        public unsafe System.Int32 NumAlternatives
        {
            get {
                return Module1.avj(m_email);
            }
        }

        public unsafe System.Int32 NumRelatedItems
        {
            get {
                return Module1.avk(m_email);
            }
        }

        public unsafe bool SendEncrypted
        {
            get {
                return Module1.avl(m_email);
            }
            set {
                Module1.avm(m_email,value);
            }
        }

        public unsafe bool SendSigned
        {
            get {
                return Module1.avq(m_email);
            }
            set {
                Module1.avr(m_email,value);
            }
        }

        public unsafe bool OverwriteExisting
        {
            get {
                return Module1.avo(m_email);
            }
            set {
                Module1.avp(m_email,value);
            }
        }

        public unsafe bool Decrypted
        {
            get {
                return Module1.avt(m_email);
            }
        }

        public unsafe bool SignaturesValid
        {
            get {
                return Module1.avu(m_email);
            }
        }

        public unsafe bool ReceivedSigned
        {
            get {
                return Module1.avw(m_email);
            }
        }

        public unsafe bool ReceivedEncrypted
        {
            get {
                return Module1.avx(m_email);
            }
        }

        public unsafe System.Int32 NumAttachments
        {
            get {
                return Module1.avy(m_email);
            }
        }

        public unsafe System.Int32 NumBcc
        {
            get {
                return Module1.awh(m_email);
            }
        }

        public unsafe System.Int32 NumCC
        {
            get {
                return Module1.awi(m_email);
            }
        }

        public unsafe System.Int32 NumTo
        {
            get {
                return Module1.awj(m_email);
            }
        }

        /// <summary>
        /// The Cert is built through Cert(void*), which leaves m_owned false, so disposing it never
        /// deletes the block Module1.aso returned.
        /// </summary>
        public unsafe Cert GetSignedByCert()
        {
            ClsCert *vtResult = Module1.aso(m_email);
            if (vtResult == null)
                return null;
            return new Cert((void *)vtResult);
        }

        public unsafe Cert GetEncryptedByCert()
        {
            ClsCert *vtResult = Module1.asp(m_email);
            if (vtResult == null)
                return null;
            return new Cert((void *)vtResult);
        }

        public unsafe Mime GetMimeObject()
        {
            ClsMime *vtResult = Module1.asq(m_email);
            if (vtResult == null)
                return null;
            return new Mime((void *)vtResult);
        }

        /// <summary>
        /// A null Mime returns false without any native call. A non-null Mime's pointer is passed
        /// as it is returned, with no second null check, unlike Bounce.ExamineEmail.
        /// </summary>
        public unsafe bool SetFromMimeObject(Mime mime)
        {
            ClsMime *mimeImpl;
            if (mime == null) {
                return false;
            }
            else {
                mimeImpl = (ClsMime *)mime.GetImplementation();
            }

            return Module1.asr(m_email,mimeImpl);
        }

        public unsafe bool UnzipAttachments()
        {
            return Module1.ass(m_email);
        }

        /// <summary>
        /// Follows the same pattern as SetFromMimeObject: a null Csp returns false, and otherwise
        /// its pointer goes to Module1.asw unchecked.
        /// </summary>
        public unsafe bool SetCSP(Csp csp)
        {
            ClsCSP *cspImpl;
            if (csp == null) {
                return false;
            }
            else {
                cspImpl = (ClsCSP *)csp.GetImplementation();
            }

            return Module1.asw(m_email,cspImpl);
        }

        /// <summary>
        /// Returns a non-owning Cert, or null when Module1.asx returns null.
        /// </summary>
        public unsafe Cert GetEncryptCert()
        {
            ClsCert *vtResult = Module1.asx(m_email);
            if (vtResult == null)
                return null;
            return new Cert((void *)vtResult);
        }

        public unsafe Cert GetSigningCert()
        {
            ClsCert *vtResult = Module1.asy(m_email);
            if (vtResult == null)
                return null;
            return new Cert((void *)vtResult);
        }

        /// <summary>
        /// A null cert returns false without calling native code, and a non-null cert's pointer is
        /// passed unchecked.
        /// </summary>
        public unsafe bool SetEncryptCert(Cert cert)
        {
            ClsCert *certImpl;
            if (cert == null) {
                return false;
            }
            else {
                certImpl = (ClsCert *)cert.GetImplementation();
            }

            return Module1.asz(m_email,certImpl);
        }

        /// <summary>
        /// Follows the same pattern as SetEncryptCert, but calls Module1.ata.
        /// </summary>
        public unsafe bool SetSigningCert(Cert cert)
        {
            ClsCert *certImpl;
            if (cert == null) {
                return false;
            }
            else {
                certImpl = (ClsCert *)cert.GetImplementation();
            }

            return Module1.ata(m_email,certImpl);
        }

        public unsafe System.Int32 NumAttachedMessages
        {
            get {
                return Module1.awx(m_email);
            }
        }

        /// <summary>
        /// The index is not range-checked here. A null native result becomes a null reference, and
        /// a non-null one becomes a non-owning Email.
        /// </summary>
        public unsafe Email GetAttachedMessage(System.Int32 index)
        {
            ClsEmail *vtResult = Module1.awy(m_email,index);
            if (vtResult == null)
                return null;
            return new Email((void *)vtResult);
        }

        /// <summary>
        /// Allocates and initializes its own StringArray block with the same try/finally steps as
        /// the constructors, lets Module1.axd fill it, and then wraps it.
        /// </summary>
        public unsafe StringArray GetLinkedDomains()
        {
            ClsStringArray *domainsImpl;
            ClsStringArray *mem = (ClsStringArray *)Module1.@new(32u);
            bool constructed = false;
            try {
                domainsImpl = (mem != null) ? Module1.asm(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            // If the allocation returned null, domainsImpl is null and that null is still passed to the
            // native call and then wrapped in the returned StringArray.
            Module1.axd(m_email,domainsImpl);
            return new StringArray((void *)domainsImpl);
        }

        public unsafe void UnSpamify()
        {
            Module1.axe(m_email);
        }

        /// <summary>
        /// The sender's address.
        /// </summary>
        public unsafe string From
        {
            // The property is write-only, so reading From does not compile. The value is converted
            // into a stack XString, passed by address, and handed to bqw only after the native
            // call returns.
            set {
                XString x = default;
                CkMarshal.StringToX(value, &x);
                Module1.Email_PutFrom(m_email,&x);
                Module1.bqw(&x);
            }
        }

        public unsafe string Subject
        {
            // Starts from a default XString that Module1.Email_GetSubject fills. The managed
            // string is built by XToString before bqw runs on x, so the returned value is taken
            // first.
            get {
                XString x = default;
                Module1.Email_GetSubject(m_email,&x);
                string value = CkMarshal.XToString(&x);
                Module1.bqw(&x);
                return value;
            }
            set {
                // Follows the same convert, call, bqw order as the From setter.
                XString x = default;
                CkMarshal.StringToX(value, &x);
                Module1.Email_PutSubject(m_email,&x);
                Module1.bqw(&x);
            }
        }

        /// <summary>
        /// The plain-text body.
        /// </summary>
        public unsafe string Body
        {
            // This is also write-only, with the same convert, call, bqw order.
            set {
                XString x = default;
                CkMarshal.StringToX(value, &x);
                Module1.Email_PutBody(m_email,&x);
                Module1.bqw(&x);
            }
        }

        /// <summary>
        /// Adds recipients from a list separated by commas or semicolons.
        /// </summary>
        public unsafe bool AddMultipleTo(string recipients)
        {
            // The whole string goes across as one XString, so any splitting of the list happens
            // inside Module1.Email_AddMultipleTo. The native bool is kept in vtResult so bqw can
            // run before the return.
            XString x = default;
            CkMarshal.StringToX(recipients, &x);
            bool vtResult = Module1.Email_AddMultipleTo(m_email,&x);
            Module1.bqw(&x);
            return vtResult;
        }

        /// <summary>
        /// Attaches a file. Returns false if the file does not exist.
        /// </summary>
        public unsafe bool AddFileAttachment(string path)
        {
            // The path is passed unchanged to the native call, and its bool result is captured
            // before bqw runs on the buffer.
            XString x = default;
            CkMarshal.StringToX(path, &x);
            bool vtResult = Module1.Email_AddFileAttachment(m_email,&x);
            Module1.bqw(&x);
            return vtResult;
        }

        /// <summary>
        /// Suppresses finalization for this instance, then uses reflection to find a non-public
        /// instance method named Finalize and invokes it directly. It does not call Dispose, so an
        /// owned native block is not deleted by it.
        /// </summary>
        public void DoNotGarbageCollect()
        {
        System.GC.SuppressFinalize(this);
        typeof(Email).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
        }



    }

    /// <summary>
    /// Has no adopting constructor and no owned flag, so the block it holds always comes from its
    /// own constructor.
    /// </summary>
    public class Bounce : IDisposable
    {
        private unsafe ClsBounce *m_bounce;

        public unsafe Bounce()
        {
            // Uses the same allocate, initialize and delete-on-throw steps as Email, passing 220u
            // to @new and Module1.ahp as the initializer.
            ClsBounce *mem = (ClsBounce *)Module1.@new(220u);
            bool constructed = false;
            ClsBounce *impl;
            try {
                impl = (mem != null) ? Module1.ahp(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            m_bounce = impl;
        }

        /// <summary>
        /// Without an owned flag, any non-null block is deleted, and clearing the pointer keeps a
        /// repeated call harmless.
        /// </summary>
        public unsafe virtual void Dispose()
        {
            // Called by object user to explicitly dispose of resources.
            // Plus when a using statement exits.
            if (m_bounce != null) {
                Module1.delete((void *)m_bounce);
                m_bounce = null;
            }
        }

        /// <summary>
        /// Checks both the wrapper and its pointer, so a disposed owned Email, whose pointer is
        /// null, returns false instead of reaching Module1.ahq.
        /// </summary>
        public unsafe bool ExamineEmail(Email email)
        {
            ClsEmail *emailImpl;
            if (email == null) {
                return false;
            }
            else {
                emailImpl = (ClsEmail *)email.GetImplementation();
            }

            if (emailImpl == null)
                return false;
            return Module1.ahq(m_bounce,emailImpl);
        }

        /// <summary>
        /// Passes through the native int unchanged; the managed side defines no values for it.
        /// </summary>
        public unsafe System.Int32 BounceType
        {
            get {
                return Module1.ahs(m_bounce);
            }
        }

        /// <summary>
        /// Does the same as Email.DoNotGarbageCollect and does not delete m_bounce.
        /// </summary>
        public void DoNotGarbageCollect()
        {
        System.GC.SuppressFinalize(this);
        typeof(Bounce).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
        }



    }

    /// <summary>
    /// Unlike the other wrappers, it declares no IDisposable and no Dispose, so nothing in this
    /// class deletes m_cache.
    /// </summary>
    public class Cache
    {
        private unsafe ClsCache2 *m_cache;

        public unsafe Cache()
        {
            // Uses the same allocate and initialize steps, passing 184u to @new and Module1.ahv as
            // the initializer.
            ClsCache2 *mem = (ClsCache2 *)Module1.@new(184u);
            bool constructed = false;
            ClsCache2 *impl;
            try {
                impl = (mem != null) ? Module1.ahv(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            m_cache = impl;
        }

        /// <summary>
        /// Reads go through Module1.ahx and writes through Module1.ahw. No copy is kept in the
        /// wrapper, so a read after a write returns whatever the native block reports.
        /// </summary>
        public unsafe System.Int32 Level
        {
            get {
                return Module1.ahx(m_cache);
            }
            set {
                Module1.ahw(m_cache,value);
            }
        }

        public unsafe System.Int32 NumRoots
        {
            get {
                return Module1.ahy(m_cache);
            }
        }

        /// <summary>
        /// Reads the native flag on every access through Module1.aiq.
        /// </summary>
        public unsafe bool LastHitExpired
        {
            get {
                return Module1.aiq(m_cache);
            }
        }

        public void DoNotGarbageCollect()
        {
        System.GC.SuppressFinalize(this);
        typeof(Cache).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
        }



    }

    public class Xml : IDisposable
    {
        /// <summary>
        /// Native node pointer that every Xml member forwards. Other Xml instances read it directly
        /// in AddChildTree, SwapTree, SwapNode and Copy.
        /// </summary>
        private unsafe ClsXml *m_xml;
        /// <summary>
        /// Set only by the parameterless constructor. Wrappers built through Xml(void*) keep the
        /// default false, so their Dispose deletes nothing.
        /// </summary>
        private bool m_owned;

        /// <summary>
        /// Unlike Email's adopting constructor, a null pointer is stored as is rather than replaced
        /// by a fresh block.
        /// </summary>
        public unsafe Xml(void *impl)
        {
            m_xml = (ClsXml *)impl;
        }

        public unsafe Xml()
        {
            // m_xml is cleared before allocating and then replaced by the initializer's result
            // below.
            m_xml = null;
            ClsXml *mem = (ClsXml *)Module1.@new(36u);
            bool constructed = false;
            ClsXml *impl;
            try {
                impl = (mem != null) ? Module1.bxl(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            m_xml = impl;
            m_owned = true;
        }

        public unsafe virtual void Dispose()
        {
            // Called by object user to explicitly dispose of resources.
            // Plus when a using statement exits.
            // Frees only the block this wrapper allocated itself. An adopted handle stays
            // with its owner.
            if (m_owned && m_xml != null) {
                Module1.delete((void *)m_xml);
                m_xml = null;
            }
        }

        public unsafe void *GetImplementation()
        {
            return (void *)m_xml;
        }

        /// <summary>
        /// Returns only the native bool and creates no wrapper, in contrast to PreviousSibling,
        /// which returns a new Xml.
        /// </summary>
        public unsafe bool PreviousSibling2()
        {
            return Module1.bxs(m_xml);
        }

        public unsafe bool NextSibling2()
        {
            return Module1.bxt(m_xml);
        }

        public unsafe bool LastChild2()
        {
            return Module1.byc(m_xml);
        }

        public unsafe bool FirstChild2()
        {
            return Module1.byd(m_xml);
        }

        public unsafe bool GetParent2()
        {
            return Module1.byh(m_xml);
        }

        /// <summary>
        /// A null native result becomes a null reference. Otherwise the new Xml is non-owning, so
        /// disposing it leaves the node to its tree.
        /// </summary>
        public unsafe Xml GetRoot()
        {
            ClsXml *vtResult = Module1.bxu(m_xml);
            if (vtResult == null)
                return null;
            return new Xml((void *)vtResult);
        }

        /// <summary>
        /// Uses the same null-to-null and non-owning wrapping as GetRoot, through Module1.bxy.
        /// </summary>
        public unsafe Xml PreviousSibling()
        {
            ClsXml *vtResult = Module1.bxy(m_xml);
            if (vtResult == null)
                return null;
            return new Xml((void *)vtResult);
        }

        public unsafe Xml NextSibling()
        {
            ClsXml *vtResult = Module1.bxz(m_xml);
            if (vtResult == null)
                return null;
            return new Xml((void *)vtResult);
        }

        public unsafe Xml LastChild()
        {
            ClsXml *vtResult = Module1.bya(m_xml);
            if (vtResult == null)
                return null;
            return new Xml((void *)vtResult);
        }

        /// <summary>
        /// Calls Module1.byb and wraps the result with the same rules as GetRoot.
        /// </summary>
        public unsafe Xml FirstChild()
        {
            ClsXml *vtResult = Module1.byb(m_xml);
            if (vtResult == null)
                return null;
            return new Xml((void *)vtResult);
        }

        public unsafe void Clear()
        {
            Module1.byf(m_xml);
        }

        public unsafe Xml GetParent()
        {
            ClsXml *vtResult = Module1.byg(m_xml);
            if (vtResult == null)
                return null;
            return new Xml((void *)vtResult);
        }

        /// <summary>
        /// Wraps Module1.byi's result without ownership, or returns null. The index is not checked
        /// on the managed side.
        /// </summary>
        public unsafe Xml ExtractChildByIndex(System.Int32 index)
        {
            ClsXml *vtResult = Module1.byi(m_xml,index);
            if (vtResult == null)
                return null;
            return new Xml((void *)vtResult);
        }

        /// <summary>
        /// Uses the same wrapping as GetRoot. The index goes to Module1.byj unchecked, and a null
        /// result becomes a null reference.
        /// </summary>
        public unsafe Xml GetChild(System.Int32 index)
        {
            ClsXml *vtResult = Module1.byj(m_xml,index);
            if (vtResult == null)
                return null;
            return new Xml((void *)vtResult);
        }

        /// <summary>
        /// Returns only the native bool for the given index, without building a wrapper.
        /// </summary>
        public unsafe bool GetChild2(System.Int32 index)
        {
            return Module1.byk(m_xml,index);
        }

        /// <summary>
        /// Reads tree.m_xml directly, which is allowed because the field is private to the same
        /// class. A null tree sends a null pointer to Module1.byl rather than returning false as
        /// Email's setters do.
        /// </summary>
        public unsafe bool AddChildTree(Xml tree)
        {
            ClsXml *treeImpl;
            if (tree == null) {
                treeImpl = null;
            }
            else {
                treeImpl = tree.m_xml;
            }

            return Module1.byl(m_xml,treeImpl);
        }

        /// <summary>
        /// Follows the same null handling as AddChildTree: a null argument becomes a null pointer
        /// for Module1.bym.
        /// </summary>
        public unsafe bool SwapTree(Xml tree)
        {
            ClsXml *treeImpl;
            if (tree == null) {
                treeImpl = null;
            }
            else {
                treeImpl = tree.m_xml;
            }

            return Module1.bym(m_xml,treeImpl);
        }

        /// <summary>
        /// Likewise passes null through to Module1.byn when node is null.
        /// </summary>
        public unsafe bool SwapNode(Xml node)
        {
            ClsXml *nodeImpl;
            if (node == null) {
                nodeImpl = null;
            }
            else {
                nodeImpl = node.m_xml;
            }

            return Module1.byn(m_xml,nodeImpl);
        }

        /// <summary>
        /// The index is forwarded unchecked, and the native int is returned unchanged.
        /// </summary>
        public unsafe System.Int32 GetAttributeValueInt(System.Int32 index)
        {
            return Module1.bxw(m_xml,index);
        }

        public unsafe bool RemoveAllAttributes()
        {
            return Module1.byp(m_xml);
        }

        public unsafe bool ZipContent()
        {
            return Module1.bxo(m_xml);
        }

        public unsafe bool UnzipContent()
        {
            return Module1.bxq(m_xml);
        }

        public unsafe bool ZipTree()
        {
            return Module1.bxn(m_xml);
        }

        public unsafe bool UnzipTree()
        {
            return Module1.bxp(m_xml);
        }

        public unsafe void RemoveFromTree()
        {
            Module1.bye(m_xml);
        }

        /// <summary>
        /// Converts the flag to an int before the call, so true passes 1 and false passes 0.
        /// </summary>
        public unsafe void SortByTag(bool ascending)
        {
            int native_0 = ((ascending) ? 1 : 0);
            Module1.byz(m_xml,native_0);
        }

        /// <summary>
        /// Uses the same conversion as SortByTag, passed to Module1.bza.
        /// </summary>
        public unsafe void SortByContent(bool ascending)
        {
            int native_0 = ((ascending) ? 1 : 0);
            Module1.bza(m_xml,native_0);
        }

        /// <summary>
        /// Does nothing and reports nothing when node or its pointer is null, so a call with a
        /// disposed Xml fails silently.
        /// </summary>
        public unsafe void Copy(Xml node)
        {
            if (node != null) {
            ClsXml *nodeImpl = node.m_xml;
            if (nodeImpl != null) {
            Module1.bxm(m_xml,nodeImpl);
            }
            }
        }

        /// <summary>
        /// The amount is forwarded as is; the managed side applies no range or overflow check.
        /// </summary>
        public unsafe void AddToContent(System.Int32 amount)
        {
            Module1.cbu(m_xml,amount);
        }

        /// <summary>
        /// The index goes to Module1.cbk unchecked, and no result is returned.
        /// </summary>
        public unsafe void RemoveChildByIndex(System.Int32 index)
        {
            Module1.cbk(m_xml,index);
        }

        public unsafe void RemoveAllChildren()
        {
            Module1.cbl(m_xml);
        }

        public unsafe System.Int32 TreeId
        {
            get {
                return Module1.bxx(m_xml);
            }
        }

        public unsafe bool Cdata
        {
            get {
                return Module1.byq(m_xml);
            }
            set {
                Module1.byr(m_xml,value);
            }
        }

        public unsafe System.Int32 NumChildren
        {
            get {
                return Module1.byt(m_xml);
            }
        }

        /// <summary>
        /// Reads use Module1.bxv and writes use Module1.byu; nothing is cached on the managed side.
        /// </summary>
        public unsafe System.Int32 ContentInt
        {
            get {
                return Module1.bxv(m_xml);
            }
            set {
                Module1.byu(m_xml,value);
            }
        }

        public unsafe System.Int32 NumAttributes
        {
            get {
                return Module1.byv(m_xml);
            }
        }

        public unsafe bool Standalone
        {
            get {
                return Module1.byw(m_xml);
            }
        }

        /// <summary>
        /// Does the same as Email.DoNotGarbageCollect and does not delete m_xml.
        /// </summary>
        public void DoNotGarbageCollect()
        {
        System.GC.SuppressFinalize(this);
        typeof(Xml).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
        }



    }

    public class Cert : IDisposable
    {
        /// <summary>
        /// Native certificate block. It is owned only when this wrapper allocated it, as recorded
        /// in m_owned.
        /// </summary>
        private unsafe ClsCert *m_cert;
        private bool m_owned;

        /// <summary>
        /// Adopts any pointer, including null, and leaves m_owned false. This is the path every
        /// Cert returned by Email, CertStore and Crypt goes through, so those wrappers never delete
        /// their block.
        /// </summary>
        public unsafe Cert(void *impl)
        {
            m_cert = (ClsCert *)impl;
        }

        public unsafe Cert()
        {
            ClsCert *mem = (ClsCert *)Module1.@new(36u);
            bool constructed = false;
            ClsCert *impl;
            try {
                impl = (mem != null) ? Module1.aix(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            m_cert = impl;
            m_owned = true;
        }

        public unsafe virtual void Dispose()
        {
            // Called by object user to explicitly dispose of resources.
            // Plus when a using statement exits.
            // Frees only the block this wrapper allocated itself. An adopted handle stays
            // with its owner.
            if (m_owned && m_cert != null) {
                Module1.delete((void *)m_cert);
                m_cert = null;
            }
        }

        /// <summary>
        /// Lets Email, CertStore and Crypt pass this block to their native calls. Ownership stays
        /// with this wrapper.
        /// </summary>
        public unsafe void *GetImplementation()
        {
            return (void *)m_cert;
        }

        public unsafe bool HasPrivateKey()
        {
            return Module1.ajk(m_cert);
        }

        /// <summary>
        /// Each purpose flag is read-only and queried from the native block on every access.
        /// </summary>
        public unsafe bool ForTimeStamping
        {
            get {
                return Module1.ajb(m_cert);
            }
        }

        public unsafe bool ForCodeSigning
        {
            get {
                return Module1.ajc(m_cert);
            }
        }

        public unsafe bool ForClientAuthentication
        {
            get {
                return Module1.ajd(m_cert);
            }
        }

        public unsafe bool ForServerAuthentication
        {
            get {
                return Module1.aje(m_cert);
            }
        }

        public unsafe bool ForSecureEmail
        {
            get {
                return Module1.ajf(m_cert);
            }
        }

        /// <summary>
        /// Reads the native flag through Module1.aji on each access; the managed side computes
        /// nothing.
        /// </summary>
        public unsafe bool Revoked
        {
            get {
                return Module1.aji(m_cert);
            }
        }

        public unsafe bool Expired
        {
            get {
                return Module1.ajj(m_cert);
            }
        }

        public unsafe bool SignatureVerified
        {
            get {
                return Module1.ajg(m_cert);
            }
        }

        public unsafe bool TrustedRoot
        {
            get {
                return Module1.ajh(m_cert);
            }
        }

        public void DoNotGarbageCollect()
        {
        System.GC.SuppressFinalize(this);
        typeof(Cert).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
        }



    }

    public class CertStore : IDisposable
    {
        /// <summary>
        /// Native store pointer. CreateCS hands these out through the adopting constructor, which
        /// leaves m_owned false.
        /// </summary>
        private unsafe ClsCertStore *m_cs;
        private bool m_owned;

        /// <summary>
        /// Stores the pointer as is, null included, without taking ownership.
        /// </summary>
        public unsafe CertStore(void *impl)
        {
            m_cs = (ClsCertStore *)impl;
        }

        public unsafe CertStore()
        {
            // Uses the same allocate and initialize steps, with Module1.akj as the initializer;
            // this is the only owned path.
            ClsCertStore *mem = (ClsCertStore *)Module1.@new(36u);
            bool constructed = false;
            ClsCertStore *impl;
            try {
                impl = (mem != null) ? Module1.akj(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            m_cs = impl;
            m_owned = true;
        }

        public unsafe virtual void Dispose()
        {
            // Called by object user to explicitly dispose of resources.
            // Plus when a using statement exits.
            // Frees only the block this wrapper allocated itself. An adopted handle stays
            // with its owner.
            if (m_owned && m_cs != null) {
                Module1.delete((void *)m_cs);
                m_cs = null;
            }
        }

        public unsafe void *GetImplementation()
        {
            return (void *)m_cs;
        }

        /// <summary>
        /// The index is not checked here. A null result becomes null, and anything else becomes a
        /// non-owning Cert.
        /// </summary>
        public unsafe Cert GetEmailCert(System.Int32 index)
        {
            ClsCert *vtResult = Module1.akk(m_cs,index);
            if (vtResult == null)
                return null;
            return new Cert((void *)vtResult);
        }

        /// <summary>
        /// Follows the same wrapping rules as GetEmailCert, through Module1.akl.
        /// </summary>
        public unsafe Cert GetCertificate(System.Int32 index)
        {
            ClsCert *vtResult = Module1.akl(m_cs,index);
            if (vtResult == null)
                return null;
            return new Cert((void *)vtResult);
        }

        /// <summary>
        /// A null cert returns false without a native call. A non-null cert's pointer is passed
        /// even if it is null.
        /// </summary>
        public unsafe bool RemoveCertificate(Cert cert)
        {
            ClsCert *certImpl;
            if (cert == null) {
                return false;
            }
            else {
                certImpl = (ClsCert *)cert.GetImplementation();
            }

            return Module1.akn(m_cs,certImpl);
        }

        /// <summary>
        /// Uses the same argument handling as RemoveCertificate, but calls Module1.ako.
        /// </summary>
        public unsafe bool AddCertificate(Cert cert)
        {
            ClsCert *certImpl;
            if (cert == null) {
                return false;
            }
            else {
                certImpl = (ClsCert *)cert.GetImplementation();
            }

            return Module1.ako(m_cs,certImpl);
        }

        /// <summary>
        /// Counts are read fresh from the native store on each access.
        /// </summary>
        public unsafe System.Int32 NumEmailCerts
        {
            get {
                return Module1.akm(m_cs);
            }
        }

        public unsafe System.Int32 NumCertificates
        {
            get {
                return Module1.akp(m_cs);
            }
        }

        public void DoNotGarbageCollect()
        {
        System.GC.SuppressFinalize(this);
        typeof(CertStore).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
        }



    }

    public class Charset : IDisposable
    {
        /// <summary>
        /// Native block that Dispose deletes whenever it is non-null, because this class has no
        /// owned flag.
        /// </summary>
        private unsafe ClsCharset *m_conv;

        /// <summary>
        /// The argument cc is not read; a fresh block is allocated and initialized exactly as the
        /// parameterless constructor does.
        /// </summary>
        public unsafe Charset(Charset cc)
        {
            ClsCharset *mem = (ClsCharset *)Module1.@new(168u);
            bool constructed = false;
            ClsCharset *impl;
            try {
                impl = (mem != null) ? Module1.akx(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            m_conv = impl;
        }

        public unsafe Charset()
        {
            ClsCharset *mem = (ClsCharset *)Module1.@new(168u);
            bool constructed = false;
            ClsCharset *impl;
            try {
                impl = (mem != null) ? Module1.akx(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            m_conv = impl;
        }

        /// <summary>
        /// Deletes any non-null block and then clears the pointer, so a second call does nothing.
        /// </summary>
        public unsafe virtual void Dispose()
        {
            // Called by object user to explicitly dispose of resources.
            // Plus when a using statement exits.
            if (m_conv != null) {
                Module1.delete((void *)m_conv);
                m_conv = null;
            }
        }

        /// <summary>
        /// Marked SpecialName; it returns lhs unchanged and does not read _p1, so no state is
        /// copied between the two instances.
        /// </summary>
        [System.Runtime.CompilerServices.SpecialName]
        public static Charset op_Assign(Charset lhs, Charset _p1)
        {
            return lhs;
        }

        /// <summary>
        /// Reads go through Module1.ala and writes through Module1.akz, and the bool passes through
        /// unconverted.
        /// </summary>
        public unsafe bool SaveLast
        {
            get {
                return Module1.ala(m_conv);
            }
            set {
                Module1.akz(m_conv,value);
            }
        }

        /// <summary>
        /// The int is forwarded in both directions without validation.
        /// </summary>
        public unsafe System.Int32 ErrorAction
        {
            get {
                return Module1.ale(m_conv);
            }
            set {
                Module1.alf(m_conv,value);
            }
        }

        public void DoNotGarbageCollect()
        {
        System.GC.SuppressFinalize(this);
        typeof(Charset).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
        }



    }

    public class CreateCS : IDisposable
    {
        /// <summary>
        /// Native block that this wrapper always owns. Dispose deletes it whenever it is non-null.
        /// </summary>
        private unsafe ClsCreateCS *m_ccs;

        public unsafe CreateCS()
        {
            // Uses the same allocate and initialize steps, with Module1.amj as the initializer.
            ClsCreateCS *mem = (ClsCreateCS *)Module1.@new(36u);
            bool constructed = false;
            ClsCreateCS *impl;
            try {
                impl = (mem != null) ? Module1.amj(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            m_ccs = impl;
        }

        public unsafe virtual void Dispose()
        {
            // Called by object user to explicitly dispose of resources.
            // Plus when a using statement exits.
            if (m_ccs != null) {
                Module1.delete((void *)m_ccs);
                m_ccs = null;
            }
        }

        public unsafe bool ReadOnly
        {
            get {
                return Module1.amk(m_ccs);
            }
            set {
                Module1.aml(m_ccs,value);
            }
        }

        /// <summary>
        /// The result is wrapped without a null check, so a null native result gives a CertStore
        /// whose pointer is null rather than a null reference. The store is non-owning.
        /// </summary>
        public unsafe CertStore CreateMemoryStore()
        {
            return new CertStore(Module1.amn(m_ccs));
        }

        /// <summary>
        /// Wraps the result the same way as CreateMemoryStore, so a null result is still wrapped.
        /// </summary>
        public unsafe CertStore OpenChilkatStore()
        {
            return new CertStore(Module1.amo(m_ccs));
        }

        /// <summary>
        /// Uses the same unchecked, non-owning wrapping, through Module1.amp.
        /// </summary>
        public unsafe CertStore OpenOutlookStore()
        {
            return new CertStore(Module1.amp(m_ccs));
        }

        /// <summary>
        /// Uses the same unchecked wrapping, through Module1.amq.
        /// </summary>
        public unsafe CertStore OpenLocalSystemStore()
        {
            return new CertStore(Module1.amq(m_ccs));
        }

        /// <summary>
        /// Uses the same unchecked wrapping, through Module1.amr.
        /// </summary>
        public unsafe CertStore OpenCurrentUserStore()
        {
            return new CertStore(Module1.amr(m_ccs));
        }

        public void DoNotGarbageCollect()
        {
        System.GC.SuppressFinalize(this);
        typeof(CreateCS).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
        }



    }

    public class Crypt : IDisposable
    {
        /// <summary>
        /// Native block for this wrapper. It is deleted by Dispose only when m_owned is true.
        /// </summary>
        private unsafe ClsCrypt *m_crypt;
        private bool m_owned;

        /// <summary>
        /// Adopts the pointer as is and leaves m_owned false.
        /// </summary>
        public unsafe Crypt(void *impl)
        {
            m_crypt = (ClsCrypt *)impl;
        }

        public unsafe Crypt()
        {
            // Allocates and initializes an owned block, passing 452u to @new and Module1.amw as
            // the initializer.
            ClsCrypt *mem = (ClsCrypt *)Module1.@new(452u);
            bool constructed = false;
            ClsCrypt *impl;
            try {
                impl = (mem != null) ? Module1.amw(mem) : null;
                constructed = true;
            }
            finally {
                if (!constructed) {
                    Module1.delete((void *)mem);
                }
            }
            m_crypt = impl;
            m_owned = true;
        }

        public unsafe virtual void Dispose()
        {
            // Called by object user to explicitly dispose of resources.
            // Plus when a using statement exits.
            // Frees only the block this wrapper allocated itself. An adopted handle stays
            // with its owner.
            if (m_owned && m_crypt != null) {
                Module1.delete((void *)m_crypt);
                m_crypt = null;
            }
        }

        /// <summary>
        /// Checks both the wrapper and its pointer before calling, so a null Csp or a null pointer
        /// returns false without native code running.
        /// </summary>
        public unsafe bool SetCSP(Csp csp)
        {
            ClsCSP *cspImpl;
            if (csp == null) {
                return false;
            }
            else {
                cspImpl = (ClsCSP *)csp.GetImplementation();
            }

            if (cspImpl == null)
                return false;
            return Module1.amx(m_crypt,cspImpl);
        }

        /// <summary>
        /// Each SetAlgorithm method calls its own argument-less Module1 function and reports no
        /// result.
        /// </summary>
        public unsafe void SetAlgorithmRSA()
        {
            Module1.amy(m_crypt);
        }

        public unsafe void SetAlgorithmTwofish()
        {
            Module1.amz(m_crypt);
        }

        public unsafe void SetAlgorithmBlowfish()
        {
            Module1.ana(m_crypt);
        }

        public unsafe void SetAlgorithmRijndael()
        {
            Module1.anb(m_crypt);
        }

        /// <summary>
        /// Uses the same two-step null check as SetCSP, returning false if either the store or its
        /// pointer is null.
        /// </summary>
        public unsafe bool AddSearchCertStore(CertStore certStore)
        {
            ClsCertStore *storeImpl;
            if (certStore == null) {
                return false;
            }
            else {
                storeImpl = (ClsCertStore *)certStore.GetImplementation();
            }

            if (storeImpl == null)
                return false;
            return Module1.anc(m_crypt,storeImpl);
        }

        /// <summary>
        /// Ignores a null cert or null pointer without reporting it, since the method returns
        /// nothing.
        /// </summary>
        public unsafe void SetEncryptCertificate(Cert cert)
        {
            if (cert != null) {
            ClsCert *certImpl = (ClsCert *)cert.GetImplementation();
            if (certImpl != null) {
            Module1.ane(m_crypt,certImpl);
            }
            }
        }

        /// <summary>
        /// Uses the same silent null handling as SetEncryptCertificate, through Module1.anf.
        /// </summary>
        public unsafe void SetSigningCertificate(Cert cert)
        {
            if (cert != null) {
            ClsCert *certImpl = (ClsCert *)cert.GetImplementation();
            if (certImpl != null) {
            Module1.anf(m_crypt,certImpl);
            }
            }
        }

        /// <summary>
        /// Every read builds a new non-owning Cert around the pointer from Module1.ang, or returns
        /// null, so two reads give two distinct wrapper objects.
        /// </summary>
        public unsafe Cert LastCert
        {
            get {
                ClsCert *vtResult = Module1.ang(m_crypt);
                if (vtResult == null)
                    return null;
                return new Cert((void *)vtResult);
            }
        }

        public unsafe bool UseStandardSearchCertStores
        {
            get {
                return Module1.anh(m_crypt);
            }
            set {
                Module1.ani(m_crypt,value);
            }
        }

        public unsafe void SetModeECB()
        {
            // Both mode setters call Module1.anm and differ only in the argument: ECB passes 1,
            // and CBC below passes 0.
            Module1.anm(m_crypt,1);
        }

        public unsafe void SetModeCBC()
        {
            Module1.anm(m_crypt,0);
        }

        /// <summary>
        /// Reads use Module1.ano and writes use Module1.anp. The int is not range-checked on the
        /// managed side.
        /// </summary>
        public unsafe System.Int32 KeyLength
        {
            get {
                return Module1.ano(m_crypt);
            }
            set {
                Module1.anp(m_crypt,value);
            }
        }

        /// <summary>
        /// Calls Module1.aoe with no argument beyond the handle and returns nothing.
        /// </summary>
        public unsafe void GenerateRandomIV()
        {
            Module1.aoe(m_crypt);
        }

        /// <summary>
        /// Does the same as Email.DoNotGarbageCollect and does not delete m_crypt.
        /// </summary>
        public void DoNotGarbageCollect()
        {
        System.GC.SuppressFinalize(this);
        typeof(Crypt).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
        }



    }

}
