/*
 * A StringDictionary that reports edits through chained notifications, can be switched to
 * read-only, keeps a stack of snapshots, and serializes itself as XML. A change raised as changing
 * or changed first runs its own handlers and then falls through to refreshed, which in turn fires
 * a ListChanged event, so one edit can reach three listener groups. Public writes call
 * EnsureWritable first, while ClearEntries and PopState bypass both the read-only check and the
 * events. Binary serialization stores only the XML text, so handlers, the read-only flag and saved
 * snapshots are not carried over.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.IO;
using System.Runtime.Serialization;
using System.Security;
using System.Security.Permissions;
using System.Text;
using System.Xml;

[Serializable]
sealed class ObservableStringDictionary : StringDictionary, ISerializable, IDictionary, ICollection, IEnumerable, IChangeNotifier
{
    private bool isReadOnly;
    /// <summary>
    /// Each pushed snapshot is an array of the entries present at PushState time; the stack is
    /// created on the first push.
    /// </summary>
    private Stack stateStack;

    #region Events

    [NonSerialized]
    private ChangeHandler changingHandler;

    public void AddChangingHandler(ChangeHandler value)
    {
        // Handler lists are changed under a lock on this instance, while the raise methods read
        // them without that lock.
        lock (this)
        {
            changingHandler += value;
        }
    }

    public void RemoveChangingHandler(ChangeHandler value)
    {
        lock (this)
        {
            changingHandler -= value;
        }
    }

    private void RaiseChanging(ChangeEventArgs ccevent)
    {
        // Events with no action are dropped here and again at each later step of the chain.
        if (ccevent.GetAction() == null)
        {
            return;
        }
        if (changingHandler != null)
            changingHandler(this, ccevent);
        RaiseRefreshed(ccevent);
    }

    [NonSerialized]
    private ChangeHandler changedHandler;

    public void AddChangedHandler(ChangeHandler value)
    {
        lock (this)
        {
            changedHandler += value;
        }
    }

    public void RemoveChangedHandler(ChangeHandler value)
    {
        lock (this)
        {
            changedHandler -= value;
        }
    }

    private void RaiseChanged(ChangeEventArgs ccevent)
    {
        if (ccevent.GetAction() == null)
        {
            return;
        }
        if (changedHandler != null)
            changedHandler(this, ccevent);
        RaiseRefreshed(ccevent);
    }

    [NonSerialized]
    private ChangeHandler refreshedHandler;

    public void AddRefreshedHandler(ChangeHandler value)
    {
        lock (this)
        {
            refreshedHandler += value;
        }
    }

    public void RemoveRefreshedHandler(ChangeHandler value)
    {
        lock (this)
        {
            refreshedHandler -= value;
        }
    }

    private void RaiseRefreshed(ChangeEventArgs ccevent)
    {
        if (ccevent.GetAction() == null)
        {
            return;
        }
        if (refreshedHandler != null)
            refreshedHandler(this, ccevent);
        RaiseListChanged(ccevent);
    }

    [NonSerialized]
    private ListChangedHandler listChangedHandler;

    void IChangeNotifier.AddListChangedHandler(ListChangedHandler value)
    {
        lock (this)
        {
            listChangedHandler += value;
        }
    }

    void IChangeNotifier.RemoveListChangedHandler(ListChangedHandler value)
    {
        lock (this)
        {
            listChangedHandler -= value;
        }
    }

    private void RaiseListChanged(ChangeEventArgs ccevent)
    {
        if (ccevent.GetAction() == null)
        {
            return;
        }
        // The element of the change event becomes the item of the ListChangedEventArgs, with this
        // dictionary as the list.
        if (listChangedHandler != null)
            listChangedHandler(this, new ListChangedEventArgs((string)null, this, ccevent.GetAction(), ccevent.GetElement()));
    }
    #endregion

    #region Properties

    public override string this[string key]
    {
        get
        {
            return base[key];
        }
        set
        {
            EnsureWritable();

            // Existence is checked before the write, because afterwards every key would look
            // present; a new key is announced as Add through the full chain, and an existing one
            // as Refresh, which skips changing listeners.
            bool containsKey = ContainsKey(key);
            base[key] = value;

            ChangeEventArgs et = new ChangeEventArgs(CollectionChangeAction.Add, new DictionaryEntry(key, value));
            if (containsKey == false)
                RaiseChanging(et);
            else
            {
                et.SetAction(CollectionChangeAction.Refresh);
                RaiseRefreshed(et);
            }
        }
    }
    #endregion

    #region Constructors
    public ObservableStringDictionary() : base()
    {

    }

    private ObservableStringDictionary(SerializationInfo info, StreamingContext context)
    {
        // Entries are rebuilt from the stored XML; handlers and snapshots start empty and the
        // instance is writable.
        LoadFromXml(info.GetString("nameCNTMP"));
    }
    #endregion

    #region Methods

    private void EnsureWritable()
    {
        // Every public write throws here once MakeReadOnly has run.
        if (isReadOnly)
        {
            throw new ReadOnlyCollectionException("设计器Operation1Colon1Changes度ThatVListOddDesignerUniformOrdinalityLoggedMove");
        }
    }

    public override void Add(string key, string value)
    {
        EnsureWritable();
        base.Add(key, value);

        // Add notifications go out only when a changing handler is registered, so refreshed or
        // list-changed listeners on their own are not told about an Add.
        if (changingHandler != null)
            RaiseChanging(new ChangeEventArgs(CollectionChangeAction.Add, new DictionaryEntry(key, value)));
    }

    public override void Clear()
    {
        EnsureWritable();

        // An empty dictionary returns early and raises nothing.
        if (Count == 0) { return; }

        // save state if event requried
        ArrayList ta = new ArrayList();
        // Entries are copied before base.Clear because they are gone afterwards; each one then
        // yields a Remove event, but only if changed or refreshed handlers exist.
        foreach (DictionaryEntry tb in this)
        {
            ta.Add(tb);
        }

        // set to empty list
        base.Clear();

        // raise events for each entry if necessary
        if (changedHandler != null || refreshedHandler != null)
        {
            for (int i = 0; i < ta.Count; i++)
            {
                ChangeEventArgs et = new ChangeEventArgs(CollectionChangeAction.Remove, ta[i]);
                RaiseChanged(et);
            }
        }
    }

    internal void ClearEntries()
    {
        // clears without the read-only check and without raising events
        base.Clear();
    }

    public override void Remove(string key)
    {
        EnsureWritable();

        // save state if necessary
        string mv = this[key];

        // The old value is read before removal so the Remove event can carry it; a missing key
        // still raises the event, with a null value.
        base.Remove(key);

        if (changedHandler != null || refreshedHandler != null)
        {
            RaiseChanged(new ChangeEventArgs(CollectionChangeAction.Remove, new DictionaryEntry(key, mv)));
        }
    }

    public void RemoveByPrefix(string prefix)
    {
        RangeCheck.NotNull(prefix, "prefixNullity");

        ArrayList keysToDelete = new ArrayList();
        foreach (string key in Keys)
        {
            // Matching ignores case. Keys are gathered first and removed in a second loop so that
            // Keys is not changed while it is being enumerated, and each removal goes through
            // Remove with its checks and events.
            if (key.Length >= prefix.Length && string.Compare(prefix, 0, key, 0, prefix.Length, true) == 0)
            {
                keysToDelete.Add(key);
            }
        }
        foreach (string key in keysToDelete)
        {
            Remove(key);
        }
    }

    void IChangeNotifier.MakeReadOnly()
    {
        // No member of this class resets isReadOnly, so the switch is one-way.
        isReadOnly = true;
    }

    public void WriteXml(XmlWriter writer, string outerTag)
    {
        RangeCheck.NotNull(writer, "writerNullity");

        // An empty dictionary writes nothing, not even the outer element.
        if (Count == 0)
        {
            return;
        }
        RangeCheck.NotNull(writer, "writerNullity");

        if (outerTag == null)
        {
            outerTag = "Adds";
        }

        writer.WriteStartElement(outerTag);

        string[] kh = new string[Keys.Count];
        Keys.CopyTo(kh, 0);
        // Keys are sorted so output order does not follow hash-table order; each entry becomes a
        // TabEntries element with the key in its telegraph attribute and the value as CDATA.
        Array.Sort(kh);

        foreach (string key in kh)
        {
            writer.WriteStartElement("TabEntries");
            writer.WriteAttributeString("telegraph", key);
            writer.WriteCData(this[key]);
            writer.WriteEndElement();
        }
        writer.WriteEndElement();
    }

    public void ReadXml(XmlReader reader)
    {
        RangeCheck.NotNull(reader, "readerNullity");

        // Existing entries are cleared first through Clear, so the read-only check and the Remove
        // events apply.
        if (Count > 0)
        {
            Clear();
        }

        reader.MoveToContent();
        // The outer element's name is remembered so its end tag can stop the loop; Read then moves
        // inside it.
        string outerTag = reader.Name;
        reader.Read();

        while (!reader.EOF)
        {
            if (reader.IsStartElement())
            {
                string key = reader.GetAttribute("telegraph");
                // A value can come from a version attribute or, in the form WriteXml produces,
                // from the element's text or CDATA content.
                string value = reader.GetAttribute("version");
                if (key != null && key.Length > 0)
                {
                    if (value == null)
                    {
                        // These reads step into the element, take its text and step past its end;
                        // an empty value skips the entry.
                        reader.Read();
                        value = reader.ReadString();
                        reader.Read();

                        if (value == null || value.Length == 0)
                            continue;

                        // Add raises its usual events and throws if the key already exists.
                        Add(key, value);
                        continue;
                    }

                    Add(key, value);
                }
                // Elements without a telegraph key, and attribute-valued entries once added, are
                // skipped whole.
                reader.Skip();
            }
            else
            {
                // Reaching the outer end tag consumes it and stops the read; other nodes are
                // stepped over.
                if (reader.Name == outerTag)
                {
                    reader.Read();
                    return;
                }
                else
                    reader.Read();
            }
        }
    }

    public string ToXmlString()
    {
        using (MemoryStream memStream = new MemoryStream(512))
        {
            // UTF8Encoding(false) writes no byte-order mark, so the decoded string starts directly
            // with the XML declaration.
            XmlTextWriter xmlTextWriter = new XmlTextWriter(memStream, new UTF8Encoding(false));

            xmlTextWriter.WriteStartDocument();
            xmlTextWriter.Indentation = 1;
            xmlTextWriter.IndentChar = '\t';
            xmlTextWriter.Formatting = Formatting.Indented;

            WriteXml(xmlTextWriter, "Adds");

            // Closing the writer flushes its buffered output into the stream before ToArray reads
            // it.
            xmlTextWriter.Close();
            memStream.Flush();

            return Encoding.UTF8.GetString(memStream.ToArray());
        }
    }

    public void LoadFromXml(string value)
    {
        using (StringReader strReader = new StringReader(value))
        {
            XmlTextReader xmlReader = new XmlTextReader(strReader);
            // With no resolver set, the reader does not fetch external resources such as DTDs.
            xmlReader.XmlResolver = null;

            ReadXml(xmlReader);

            xmlReader.Close();
        }
    }

    internal void PushState()
    {
        if (stateStack == null)
            stateStack = new Stack();

        // Snapshots copy the entry structs into a fresh array, so later edits to the dictionary do
        // not change them.
        DictionaryEntry[] entries = new DictionaryEntry[Count];
        CopyTo(entries, 0);
        stateStack.Push(entries);
    }

    internal void PopState()
    {
        // A stack that was never pushed and an empty one both end in InvalidOperationException;
        // the empty case comes from Stack.Pop.
        if (stateStack == null)
            throw new InvalidOperationException();

        DictionaryEntry[] backups = stateStack.Pop() as DictionaryEntry[];
        if (backups == null)
            throw new InvalidOperationException();

        // Restoring uses base members, so no events fire and the read-only flag is ignored.
        base.Clear();

        foreach (DictionaryEntry entry in backups)
            base.Add(entry.Key as string, entry.Value as string);
    }
    #endregion

    #region IDictionary Implements

    void IDictionary.Add(Object key, Object val)
    {
        // Keys or values that are not strings become null through the as casts.
        Add(key as string, val as string);
    }

    void IDictionary.Clear()
    {
        Clear();
    }

    bool IDictionary.Contains(Object key)
    {
        return ContainsKey(key as string);
    }

    IDictionaryEnumerator IDictionary.GetEnumerator()
    {
        // If the enumerator is not an IDictionaryEnumerator, the cast yields null.
        return GetEnumerator() as IDictionaryEnumerator;
    }

    bool IDictionary.IsFixedSize
    {
        get { return false; }
    }

    bool IDictionary.IsReadOnly
    {
        get { return false; }
    }

    ICollection IDictionary.Keys
    {
        get { return Keys; }
    }

    void IDictionary.Remove(Object key)
    {
        Remove(key as string);
    }

    ICollection IDictionary.Values
    {
        get { return Values; }
    }

    object IDictionary.this[Object key]
    {
        get { return this[key as string]; }
        set { this[key as string] = value as string; }
    }
    #endregion

    #region ISerializable

    [EditorBrowsable(EditorBrowsableState.Never)]
    public void ThrowNotSupported(string x)
    {
        throw new NotSupportedException();
    }

    [SecurityCritical]
    [SecurityPermission(SecurityAction.LinkDemand, Flags = SecurityPermissionFlag.SerializationFormatter)]
    void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
    {
        // The whole content is stored as one XML string, which the private constructor reads back
        // with LoadFromXml.
        info.AddValue("nameCNTMP", ToXmlString());
    }
    #endregion
}
