/*
 * Carries the drag data, the allowed drag operations mask and a settable Result flag, so a
 * drag-enter handler can read the first two and change Result.
 */
using System;
using CefSharp;

namespace quameVik.CoreCefSharp
{
    public class BrowserDragEnterEventArgs : EventArgs
    {
        public IDragData Data { get; set; }
        public CefSharp.Enums.DragOperationsMask Mask { get; set; }
        public bool Result { get; set; }
        public BrowserDragEnterEventArgs(IDragData dragData, CefSharp.Enums.DragOperationsMask mask, bool result)
        {
            Data = dragData;
            Mask = mask;
            Result = result;
        }
    }
}
