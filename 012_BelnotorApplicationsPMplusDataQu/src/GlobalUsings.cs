// FieldItem comes from the Data library (PMplus.Data.dll), whose public FieldItem has the same members as
// this part's own FieldItem.cs (left out of the build).
global using Belnotor.Applications.PMplus.Data;
