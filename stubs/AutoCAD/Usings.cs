// Stands in for AutoCAD's/BricsCAD's COM interop: the application-level namespace of this build.
#if BRICSCAD
global using BricscadApp;
#else
global using Autodesk.AutoCAD.Interop;
#endif
global using Autodesk.AutoCAD.Interop.Common;
global using System;
global using System.Collections;
global using System.Collections.Generic;
global using System.Linq;
