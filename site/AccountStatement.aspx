This file answers the page's URL; the page itself is compiled into bin/App.dll.
