// Stand-in for Alternet.Syntax: the parsers a SyntaxEdit is given as its Lexer (they hold the options,
// colour scheme and reserved-word table the code sets), the undo records a parser hands back, and the
// code-completion list and event arguments.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Alternet.Syntax
{
    [Flags]
    public enum SyntaxOptions { }

    /// <summary>The style of one character of lexed text.</summary>
    public struct StringItemInfo
    {
        public int Data;
    }

    /// <summary>A replacement of length characters at position by text, as a parser hands it back.</summary>
    public class TextUndo
    {
        public TextUndo(int position, int length, string text) { }
    }

    public interface ITextUndoList
    {
        int Add(TextUndo undo);
    }

    public class CodeCompletionArgs : EventArgs
    {
        public bool NeedShow { get; set; }
        public CodeCompletion.IListMembers Provider { get; set; }
    }

    /// <summary>What an editor's Lexer is: holds the options and the XML colour scheme it is given.</summary>
    public class Lexer
    {
        public SyntaxOptions Options { get; set; }
        public string XmlScheme { get; set; }
    }
}

namespace Alternet.Syntax.CodeCompletion
{
    public interface IListMember
    {
        string Name { get; set; }
        string DisplayText { get; set; }
    }

    public interface IListMembers : IEnumerable<IListMember>
    {
        bool ShowDescriptions { get; set; }
        bool ShowResults { get; set; }
        bool ShowQualifiers { get; set; }
        int Count { get; }
        IListMember AddListMember();
    }

    public class ListMembers : IListMembers
    {
        private class ListMember : IListMember
        {
            public string Name { get; set; }
            public string DisplayText { get; set; }
        }

        private readonly List<IListMember> m_items = new List<IListMember>();

        public bool ShowDescriptions { get; set; }
        public bool ShowResults { get; set; }
        public bool ShowQualifiers { get; set; }
        public int Count => m_items.Count;

        public IListMember AddListMember()
        {
            var item = new ListMember();
            m_items.Add(item);
            return item;
        }

        public IEnumerator<IListMember> GetEnumerator() => m_items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
}

namespace Alternet.Syntax.Parsers.Advanced
{
    public enum VbLexerToken { }

    /// <summary>VB lexer: holds its reserved-word table (filled by InitReswords when it is made).</summary>
    public class VbParser : Lexer
    {
        public enum eTextStyle { Identifier = 1 }

        protected Hashtable Reswords { get; } = new Hashtable();

        public VbParser() { InitReswords(); }

        protected virtual void InitReswords() { }

        protected virtual bool IsIdentifierToken(int token) => false;

        protected virtual int GetLexerStyle(int token) => 0;

        /// <summary>Adds to Operations the case changes Text needs.</summary>
        protected virtual void SmartCapitalize(string Text, StringItemInfo[] ColorData, ITextUndoList Operations) { }
    }
}

namespace Alternet.Syntax.Parsers.Roslyn
{
    /// <summary>VB parser: holds the XML colour scheme it is given.</summary>
    public class VbParser : Lexer { }
}
