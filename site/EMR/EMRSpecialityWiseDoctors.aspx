This marker stands for the page, which is precompiled into bin/App.dll.
