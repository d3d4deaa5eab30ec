// Stand-in browser engine for Mono's WebBrowser control: fetches pages over HTTP, no rendering.
// The document of a fetched page: its url and its body as text, nothing parsed.
// WebBrowser.DocumentText is Document.DocumentElement.OuterHTML, WebBrowser.Url falls back to Document.Url.
using System;
using System.IO;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
    /// <summary>
    /// Document keeps the url a fetch ended at and one Element whose text is the whole decoded
    /// response body, or the error page Navigation builds. Length is that text's character count,
    /// which WebBrowser reports as both progress values. Node is the shared base that gives both
    /// classes their INode members. Nearly every member besides the url, the root and its OuterHTML
    /// throws the NotImplementedException made by Stub.
    /// </summary>
    class Document : Node, IDocument
    {
        readonly string url;
        readonly Element root;

        internal Document(string url, string body)
        {
            this.url = url;
            root = new Element(body);
        }

        internal int Length { get { return root.OuterHTML.Length; } }
        public string Url { get { return url; } }
        /// <summary>
        /// Unlike a real engine's document element, which is the parsed html root, this is one
        /// element standing for the whole body text, so its children, tag name and attributes
        /// cannot be read.
        /// </summary>
        public IElement DocumentElement { get { return root; } }

        // Not implemented.
        public IElement Active { get { throw Stub.NotImplemented(); } }
        public string ActiveLinkColor { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public IElementCollection Anchors { get { throw Stub.NotImplemented(); } }
        public IElementCollection Applets { get { throw Stub.NotImplemented(); } }
        public string Background { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public string BackColor { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public IElement Body { get { throw Stub.NotImplemented(); } }
        public string Charset { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public string Cookie { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public IDocumentType DocType { get { throw Stub.NotImplemented(); } }
        public string Domain { get { throw Stub.NotImplemented(); } }
        public string ForeColor { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public IElementCollection Forms { get { throw Stub.NotImplemented(); } }
        public IElementCollection Images { get { throw Stub.NotImplemented(); } }
        public IDOMImplementation Implementation { get { throw Stub.NotImplemented(); } }
        public string LinkColor { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public IElementCollection Links { get { throw Stub.NotImplemented(); } }
        public IStylesheetList Stylesheets { get { throw Stub.NotImplemented(); } }
        public string Title { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public string VisitedLinkColor { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public IWindow Window { get { throw Stub.NotImplemented(); } }
        public IAttribute CreateAttribute(string name) { throw Stub.NotImplemented(); }
        public IElement CreateElement(string tagName) { throw Stub.NotImplemented(); }
        public IElement GetElementById(string id) { throw Stub.NotImplemented(); }
        public IElement GetElement(int x, int y) { throw Stub.NotImplemented(); }
        public IElementCollection GetElementsByTagName(string name) { throw Stub.NotImplemented(); }
        public void Write(string text) { throw Stub.NotImplemented(); }
        public string InvokeScript(string script) { throw Stub.NotImplemented(); }
        public event EventHandler LoadStopped { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
    }

    class Element : Node, IElement
    {
        readonly string html;

        internal Element(string html)
        {
            this.html = html;
        }

        /// <summary>
        /// Returns the body exactly as fetched, not markup serialized from a parsed tree as a
        /// browser engine's outerHTML would be. The setter throws rather than replacing the
        /// element.
        /// </summary>
        public string OuterHTML { get { return html; } set { throw Stub.NotImplemented(); } }

        // Not implemented.
        public IElementCollection All { get { throw Stub.NotImplemented(); } }
        public IElementCollection Children { get { throw Stub.NotImplemented(); } }
        public int ClientWidth { get { throw Stub.NotImplemented(); } }
        public int ClientHeight { get { throw Stub.NotImplemented(); } }
        public int ScrollHeight { get { throw Stub.NotImplemented(); } }
        public int ScrollWidth { get { throw Stub.NotImplemented(); } }
        public int ScrollLeft { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public int ScrollTop { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public int OffsetHeight { get { throw Stub.NotImplemented(); } }
        public int OffsetWidth { get { throw Stub.NotImplemented(); } }
        public int OffsetLeft { get { throw Stub.NotImplemented(); } }
        public int OffsetTop { get { throw Stub.NotImplemented(); } }
        public IElement OffsetParent { get { throw Stub.NotImplemented(); } }
        public string InnerText { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public string InnerHTML { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public string OuterText { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public string Style { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public int TabIndex { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public string TagName { get { throw Stub.NotImplemented(); } }
        public bool Disabled { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public Stream ContentStream { get { throw Stub.NotImplemented(); } }
        public IElement AppendChild(IElement child) { throw Stub.NotImplemented(); }
        public void Blur() { throw Stub.NotImplemented(); }
        public void Focus() { throw Stub.NotImplemented(); }
        public bool HasAttribute(string name) { throw Stub.NotImplemented(); }
        public string GetAttribute(string name) { throw Stub.NotImplemented(); }
        public IElementCollection GetElementsByTagName(string name) { throw Stub.NotImplemented(); }
        public void ScrollIntoView(bool alignWithTop) { throw Stub.NotImplemented(); }
        public void SetAttribute(string name, string value) { throw Stub.NotImplemented(); }
    }

    // INode members, all not implemented.
    abstract class Node : INode
    {
        public IAttributeCollection Attributes { get { throw Stub.NotImplemented(); } }
        public INodeList ChildNodes { get { throw Stub.NotImplemented(); } }
        public INode FirstChild { get { throw Stub.NotImplemented(); } }
        public INode LastChild { get { throw Stub.NotImplemented(); } }
        public string LocalName { get { throw Stub.NotImplemented(); } }
        public INode Next { get { throw Stub.NotImplemented(); } }
        public IDocument Owner { get { throw Stub.NotImplemented(); } }
        public INode Parent { get { throw Stub.NotImplemented(); } }
        public INode Previous { get { throw Stub.NotImplemented(); } }
        public NodeType Type { get { throw Stub.NotImplemented(); } }
        public string Value { get { throw Stub.NotImplemented(); } set { throw Stub.NotImplemented(); } }
        public IntPtr AccessibleObject { get { throw Stub.NotImplemented(); } }
        public INode InsertBefore(INode newChild, INode refChild) { throw Stub.NotImplemented(); }
        public INode ReplaceChild(INode newChild, INode oldChild) { throw Stub.NotImplemented(); }
        public INode RemoveChild(INode child) { throw Stub.NotImplemented(); }
        public INode AppendChild(INode child) { throw Stub.NotImplemented(); }
        public void FireEvent(string eventName) { throw Stub.NotImplemented(); }
        public void AttachEventHandler(string eventName, EventHandler handler) { throw Stub.NotImplemented(); }
        public void DetachEventHandler(string eventName, EventHandler handler) { throw Stub.NotImplemented(); }
        public void AttachEventHandler(string eventName, Delegate handler) { throw Stub.NotImplemented(); }
        public void DetachEventHandler(string eventName, Delegate handler) { throw Stub.NotImplemented(); }
        public event NodeEventHandler Click { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler DoubleClick { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler KeyDown { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler KeyPress { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler KeyUp { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseDown { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseEnter { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseLeave { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseMove { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseOver { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler MouseUp { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler OnFocus { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
        public event NodeEventHandler OnBlur { add { throw Stub.NotImplemented(); } remove { throw Stub.NotImplemented(); } }
    }
}
