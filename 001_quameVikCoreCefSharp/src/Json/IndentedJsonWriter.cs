/*
 * Pretty-prints JSON by hooking PreWrite, which the base writer runs before each token is emitted.
 * It first starts a new line as the enclosing structure requires. It then writes one IndentString
 * per nesting level, raising the level after an opening bracket and lowering it before a closing
 * one. Inside an object, a value stays on its name's line after a single space.
 */
using System;
using System.IO;

namespace quameVik.CoreCefSharp.Json {
    public class IndentedJsonWriter : JsonWriter {
        private int _indentLevel;
        private string _indentString = "\t"; // tab

        public IndentedJsonWriter() {
        }

        public IndentedJsonWriter(TextWriter writer, bool ownsWriter) : base(writer, ownsWriter) {
        }

        public string IndentString {
            get { return _indentString; }
            set {
                if (value == null) {
                    throw new ArgumentNullException("value");
                }

                _indentString = value;
            }
        }

        protected override void PreWrite(JsonTokenType token) {
            base.PreWrite(token);

            // In an array, every token starts a new line. In an object, only names and brackets
            // do, which keeps a name and its value on one line. Outside any structure, no line
            // break is written.
            switch (CurrentStruct) {
            case JsonStructType.Array:
                Writer.WriteLine();
                break;
            case JsonStructType.Object:
                if (token != JsonTokenType.Value) {
                    Writer.WriteLine();
                }
                break;
            default:
                break;
            }

            // Indent is written before the level rises on an opening token and after it falls on a
            // closing token, so matching brackets line up. Example: a nested object at level 1
            // opens with one tab, its names get two, and its closing brace returns to one tab.
            switch (token) {
            case JsonTokenType.BeginArray:
            case JsonTokenType.BeginObject:
                WriteIndent();
                IndentLevel++;
                break;
            case JsonTokenType.EndArray:
            case JsonTokenType.EndObject:
                IndentLevel--;
                WriteIndent();
                break;
            case JsonTokenType.Name:
                WriteIndent();
                break;
            case JsonTokenType.Value:
                if (CurrentStruct != JsonStructType.Object) {
                    WriteIndent();
                } else {
                    Writer.Write(' ');
                }
                break;
            }
        }

        /// <summary>
        /// With an empty IndentString only the line breaks remain.
        /// </summary>
        protected void WriteIndent() {
            for (int i = 0; i < IndentLevel; i++) {
                Writer.Write(IndentString);
            }
        }

        protected int IndentLevel {
            get { return _indentLevel; }
            set {
                // An end token with no matching begin would take the level below zero and throw
                // here.
                if (value < 0) {
                    throw new ArgumentOutOfRangeException("value");
                }

                _indentLevel = value;
            }
        }
    }
}
