# Builds the stand-ins, every part, the examples and the tests; `make test` runs all the tests.
export LD_LIBRARY_PATH := $(CURDIR)/stubs/bin
export MONO_IOMAP := all
NUGET := $(shell dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
XUNIT := mono $(NUGET)/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
TESTS := DCMlib/tests/bin/Release/net48/DCMlib.Tests.dll ASCOMSolviRa/tests/bin/Release/net48/ASCOMSolviRa.Tests.dll
EXE_DIR := ASCOMSolviRa/src/bin/Release/net48
EXAMPLE_DIR := ASCOMSolviRa/example/bin/Release/net48
# Mono keeps a program's user settings in a folder named after a hash of the exe's address.
user_config = $(HOME)/.local/share/$(1)/$(1).exe_Url_$(shell printf 'file://%s' "$(CURDIR)/$(2)/$(1).exe" | sha1sum | cut -c1-40)/user.config
USER_CONFIG = $(call user_config,ASCOM.SolviRa,$(EXE_DIR))
EXAMPLE_CONFIG = $(call user_config,DomeClient,$(EXAMPLE_DIR))
DOME_INPUTS := /tmp/solvira-dome-inputs
DOME_STATE := /tmp/solvira-dome-state

all: stubs
	dotnet build -c Release -v q -nologo DCMlib/tests/DCMlib.Tests.csproj
	dotnet build -c Release -v q -nologo DCMlib/example/DcmExample.csproj
	dotnet build -c Release -v q -nologo TheSky6Library/src/TheSky6Library.csproj
	dotnet build -c Release -v q -nologo ASCOMSolviRa/tests/ASCOMSolviRa.Tests.vbproj
	dotnet build -c Release -v q -nologo ASCOMSolviRa/example/DomeClient.vbproj

stubs: stubs/bin/libftd2xx.so stubs/bin/libk8055d.so stubs/bin/libavicap32.so stubs/bin/libuser32.so

stubs/bin/libuser32.so: stubs/user32.c stubs/bin/libavicap32.so
	gcc -shared -fPIC -Wall -O2 -o $@ $< -Lstubs/bin -lavicap32 -Wl,-rpath,'$$ORIGIN'

stubs/bin/lib%.so: stubs/%.c stubs/inputs.h
	mkdir -p stubs/bin
	gcc -shared -fPIC -Wall -O2 -o $@ $<

test: all
	$(XUNIT) $(TESTS) -noshadow -parallel none

# On Windows the installer's batch registers the driver at the first start
# (InstallDllAndRegister); here that step is recorded as done beforehand.
start: all
	test -f "$(USER_CONFIG)" || { mkdir -p "$(dir $(USER_CONFIG))" && cp ASCOMSolviRa/registered.user.config "$(USER_CONFIG)"; }
	cd $(EXE_DIR) && mono ASCOM.SolviRa.exe

# The Dome driver run by its example client on the MiveVia stand-in (example.user.config: the
# installer's step done, card "MiveViaUSB"). The roof starts closed at park; example/roof.sh moves
# its end sensors as the relays drive it.
example-dome: all
	test -f "$(EXAMPLE_CONFIG)" || { mkdir -p "$(dir $(EXAMPLE_CONFIG))" && cp ASCOMSolviRa/example/example.user.config "$(EXAMPLE_CONFIG)"; }
	printf 'I4=1\n' > $(DOME_INPUTS); rm -f $(DOME_STATE)
	cd $(EXAMPLE_DIR) && { MIVEVIA_INPUTS=$(DOME_INPUTS) MIVEVIA_STATE=$(DOME_STATE) mono DomeClient.exe & bash $(CURDIR)/ASCOMSolviRa/example/roof.sh $(DOME_INPUTS) $(DOME_STATE) $$!; wait; }

example-dcm: all
	mono DCMlib/example/bin/Release/net48/DcmExample.exe

.PHONY: all stubs test start example-dome example-dcm
