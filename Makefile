# make test: builds everything, stand-ins included, and runs all tests, in a UTF-8 locale.
# make run: starts the program (under Xvfb when there is no display).
# make example: runs the SecuLib example.
OUT := 002_HotConnect/src/bin/Debug/net48
XUNIT := $(HOME)/.nuget/packages/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe
STUBS := $(CURDIR)/stubs
# The installation that HotConnect looks for: LOCALPATH in Mono's registry, pointing at the stand-ins.
REG := /etc/mono/registry/LocalMachine/software/docuware/docuware/500
export MONO_IOMAP := all
export LD_LIBRARY_PATH := $(STUBS)/bin:$(LD_LIBRARY_PATH)
export PATH := $(STUBS)/bin:$(STUBS):$(PATH)
# Lets Mono's Process.Start of an address reach xdg-open.
SHELL_STUB := LD_PRELOAD=$(STUBS)/bin/libshell.so

stubs:
	mkdir -p stubs/bin $(REG)
	gcc -O2 -shared -fPIC -o stubs/bin/libkernel32.so stubs/kernel32/kernel32.c
	gcc -O2 -shared -fPIC -o stubs/bin/libdwtk.so stubs/dwtk/dwtk.c -Lstubs/bin -lkernel32 -Wl,-rpath,'$$ORIGIN'
	gcc -O2 -shared -fPIC -o stubs/bin/libuser32.so stubs/user32/user32.c -lX11 -lpthread
	gcc -O2 -shared -fPIC -o stubs/bin/libshell.so stubs/shell/shell.c -ldl
	printf '<values>\n<value name="LOCALPATH" type="string">%s</value>\n</values>\n' '$(STUBS)/bin' > $(REG)/values.xml

build: stubs
	dotnet build 002_HotConnect/tests/Tests.vbproj -nologo -v q
	dotnet build 001_SecuLib/example/SecuLibExample.vbproj -nologo -v q

test: build
	xvfb-run -a env LANG=C.UTF-8 $(SHELL_STUB) mono $(XUNIT) 002_HotConnect/tests/bin/Debug/net48/Tests.dll -parallel none

run: build
	cd $(OUT) && if [ -n "$$DISPLAY" ]; then $(SHELL_STUB) mono HotConnect.exe; else xvfb-run -a env $(SHELL_STUB) mono HotConnect.exe; fi

example: build
	mono 001_SecuLib/example/bin/Debug/net48/SecuLibExample.exe

.PHONY: stubs build test run example
