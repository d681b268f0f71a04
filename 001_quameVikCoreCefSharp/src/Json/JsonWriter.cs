/*
 * Builds JSON text one token at a time into a TextWriter, by default an owned invariant-culture
 * StringWriter. Each Write method calls CheckDisposed, then PreWrite to emit the separator, then
 * the token. A stack of open structs and the _hasItem flag decide which separator is due.
 * WriteName and End throw InvalidOperationException on a misplaced name or bracket. A derived
 * writer overrides PreWrite to add layout, reading CurrentStruct before Begin pushes or End pops.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;

namespace quameVik.CoreCefSharp.Json {
    /// <summary>
    /// Passed to PreWrite so an override can tell which token comes next.
    /// </summary>
    public enum JsonTokenType {
        BeginObject,
        EndObject,
        BeginArray,
        EndArray,
        Name,
        Value
    }

    /// <summary>
    /// None is what CurrentStruct reports at top level, when the stack is empty.
    /// </summary>
    public enum JsonStructType {
        None,
        Object,
        Array
    }

    /// <summary>
    /// Writes JSON token by token, compact. PreWrite runs before every token while CurrentStruct is still
    /// the enclosing object or array, so a derived writer can lay tokens out.
    /// </summary>
    public class JsonWriter : Disposable {
        private readonly Stack<JsonStructType> _structs = new Stack<JsonStructType>();
        private readonly bool _ownsWriter;
        /// <summary>
        /// True once the innermost open container holds an item, which makes PreWrite write a
        /// comma. Begin clears it, and WriteValue and End set it, since a closed container is an
        /// item of its parent.
        /// </summary>
        private bool _hasItem;

        /// <summary>
        /// With this writer, ToString returns the JSON built so far, and Dispose also disposes the
        /// StringWriter.
        /// </summary>
        public JsonWriter() : this(new StringWriter(CultureInfo.InvariantCulture), true) {
        }

        public JsonWriter(TextWriter writer, bool ownsWriter) {
            if (writer == null) {
                throw new ArgumentNullException("writer");
            }

            Writer = writer;
            _ownsWriter = ownsWriter;
        }

        protected TextWriter Writer { get; private set; }

        protected JsonStructType CurrentStruct {
            get { return _structs.Count == 0 ? JsonStructType.None : _structs.Peek(); }
        }

        public void WriteBeginObject() {
            Begin(JsonTokenType.BeginObject, JsonStructType.Object, '{');
        }

        public void WriteEndObject() {
            End(JsonTokenType.EndObject, JsonStructType.Object, '}');
        }

        public void WriteBeginArray() {
            Begin(JsonTokenType.BeginArray, JsonStructType.Array, '[');
        }

        public void WriteEndArray() {
            End(JsonTokenType.EndArray, JsonStructType.Array, ']');
        }

        public void WriteName(string name) {
            CheckDisposed();
            if (CurrentStruct != JsonStructType.Object) {
                throw new InvalidOperationException("A name can only be written inside an object.");
            }

            PreWrite(JsonTokenType.Name);
            WriteString(name);
        }

        /// <summary>
        /// null, bool and numbers are written as JSON literals; anything else as a quoted string.
        /// </summary>
        public void WriteValue(object value) {
            CheckDisposed();
            PreWrite(JsonTokenType.Value);
            if (value == null) {
                Writer.Write("null");
            } else if (value is bool) {
                Writer.Write((bool)value ? "true" : "false");
            } else if (value is string || value is char || value is Enum || !(value is IConvertible)) {
                WriteString(value.ToString());
            } else {
                // Goes through the invariant culture, so 1.5 is written 1.5 and -2 as -2 whatever
                // the thread's culture.
                Writer.Write(Convert.ToString(value, CultureInfo.InvariantCulture));
            }
            _hasItem = true;
        }

        /// <summary>
        /// Writes the separator the token needs: ':' before a value inside an object, ',' before any other
        /// token that follows an item, nothing before a closing bracket.
        /// </summary>
        protected virtual void PreWrite(JsonTokenType token) {
            if (token == JsonTokenType.EndObject || token == JsonTokenType.EndArray) {
                return;
            }

            // Inside an object, any token other than a name is a value after a name, so it gets
            // ':' even when it is an opening bracket. Example {"n":-2}: the name finds _hasItem
            // false and writes nothing, -2 gets ':', and a second name would get ','.
            if (CurrentStruct == JsonStructType.Object && token != JsonTokenType.Name) {
                Writer.Write(':');
            } else if (_hasItem) {
                Writer.Write(',');
            }
        }

        public override string ToString() {
            return Writer.ToString();
        }

        /// <summary>
        /// A writer passed in with ownsWriter false is left open for the caller.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing && !IsDisposed && _ownsWriter) {
                Writer.Dispose();
            }

            base.Dispose(disposing);
        }

        private void Begin(JsonTokenType token, JsonStructType type, char bracket) {
            CheckDisposed();
            PreWrite(token);
            Writer.Write(bracket);
            _structs.Push(type);
            _hasItem = false;
        }

        private void End(JsonTokenType token, JsonStructType type, char bracket) {
            CheckDisposed();
            // PreWrite runs before the struct check, so an override sees the closing token even
            // when no matching struct is open.
            PreWrite(token);
            if (CurrentStruct != type) {
                throw new InvalidOperationException("No open " + type + " to close.");
            }

            Writer.Write(bracket);
            _structs.Pop();
            _hasItem = true;
        }

        private void WriteString(string s) {
            var sb = new StringBuilder("\"");
            foreach (var c in s) {
                switch (c) {
                case '"': sb.Append("\\\""); break;
                case '\\': sb.Append("\\\\"); break;
                case '\n': sb.Append("\\n"); break;
                case '\r': sb.Append("\\r"); break;
                case '\t': sb.Append("\\t"); break;
                default:
                    if (c < ' ') {
                        sb.AppendFormat("\\u{0:x4}", (int)c);
                    } else {
                        sb.Append(c);
                    }
                    break;
                }
            }
            Writer.Write(sb.Append('"').ToString());
        }
    }
}
