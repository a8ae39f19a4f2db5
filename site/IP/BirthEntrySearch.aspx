The page is precompiled into bin/App.dll; this marker file only maps its URL.
